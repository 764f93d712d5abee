' Stands in for the payment pages the program opens in the browser:
' lottery-tools.example/payment.php?username= and app-portal.example/payment.php?username=.
' No payment can be made here, so every account stays unpaid (see Accounts.MarkPaid).

''' <summary>The payment page: says that payments are not available.</summary>
Public Module Billing
    Public Function PaymentPage(host As String, username As String) As String
        Dim who As String = If(username.Length = 0, "this account", "the account """ & WebUtility.HtmlEncode(username) & """")
        Return String.Join(vbLf,
            "<!DOCTYPE html>",
            "<html><head><meta charset=""utf-8""><title>PB Filter System - Subscription</title></head><body>",
            $"<h1>{WebUtility.HtmlEncode(host)}: subscription</h1>",
            $"<p>Payments are not available here. The subscription of {who} stays unpaid.</p>",
            "</body></html>", "")
    End Function
End Module
