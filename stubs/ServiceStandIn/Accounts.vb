' Stands in for the account service: accounts-api.example/app/login.php, check_email.php and
' create_account.php, service.example/app/request_password_reset.php (the reset mail goes to an
' outbox file instead of being sent) and app-portal.example/app/reset_password.php.
' Files in the data folder:
'   accounts.txt      username<TAB>email<TAB>salt<TAB>SHA256(salt & password) as hex<TAB>paid (True/False)
'   outbox.txt        one line per reset mail: email<TAB>token
'   reset_tokens.txt  the tokens not used yet: token<TAB>email

''' <summary>
''' The account store. Every account starts unpaid and no web route changes that: only a test's own
''' in-process call to <see cref="MarkPaid"/> does.
''' </summary>
Public Class Accounts
    Public Const MinimumPasswordLength As Integer = 6

    Private Shared ReadOnly FileLock As New Object()
    Private Shared ReadOnly EmailPattern As New Regex("^[^@\s]+@[^@\s]+\.[^@\s]+$")

    Private Class Account
        Public Username, Email, Salt, Hash As String
        Public Paid As Boolean

        Public Overrides Function ToString() As String
            Return String.Join(vbTab, Username, Email, Salt, Hash, Paid.ToString())
        End Function
    End Class

    ''' <summary>login.php: {"status","message","username","expired"}; "expired" is "False" while unpaid.</summary>
    Public Shared Function Login(dataFolder As String, username As String, password As String) As JObject
        SyncLock FileLock
            Dim account As Account = Find(ReadAccounts(dataFolder), Function(a) SameText(a.Username, username))
            If account Is Nothing OrElse HashPassword(account.Salt, password) <> account.Hash Then
                Return New JObject From {{"status", "error"}, {"message", "Invalid username or password."}, {"expired", "False"}}
            End If
            Return New JObject From {
                {"status", "success"}, {"message", "Login successful."},
                {"username", account.Username}, {"expired", account.Paid.ToString()}}
        End SyncLock
    End Function

    ''' <summary>check_email.php: {"exists": "true"/"false"}, as strings.</summary>
    Public Shared Function CheckEmail(dataFolder As String, email As String) As JObject
        SyncLock FileLock
            Dim taken As Boolean = Find(ReadAccounts(dataFolder), Function(a) SameText(a.Email, email.Trim())) IsNot Nothing
            Return New JObject From {{"exists", If(taken, "true", "false")}}
        End SyncLock
    End Function

    ''' <summary>create_account.php: {"status":"success","message"} or {"status":"error","message"}.</summary>
    Public Shared Function Create(dataFolder As String, username As String, password As String, email As String) As JObject
        username = username.Trim()
        email = email.Trim()
        If username.Length = 0 OrElse password.Length = 0 OrElse email.Length = 0 Then Return Failure("All fields must be filled in.")
        If username.Any(Function(c) Char.IsControl(c)) Then Return Failure("The username may not hold control characters.")
        If Not EmailPattern.IsMatch(email) Then Return Failure("That is not a valid e-mail address.")
        If password.Length < MinimumPasswordLength Then Return Failure($"The password must be at least {MinimumPasswordLength} characters.")

        SyncLock FileLock
            Dim all As List(Of Account) = ReadAccounts(dataFolder)
            If Find(all, Function(a) SameText(a.Email, email)) IsNot Nothing Then Return Failure("Email already exists.")
            If Find(all, Function(a) SameText(a.Username, username)) IsNot Nothing Then Return Failure("Username already exists.")
            Dim salt As String = RandomHex(16)
            all.Add(New Account With {.Username = username, .Email = email, .Salt = salt, .Hash = HashPassword(salt, password), .Paid = False})
            WriteAccounts(dataFolder, all)
        End SyncLock
        Return New JObject From {{"status", "success"}, {"message", "Account created."}}
    End Function

    ''' <summary>
    ''' request_password_reset.php: {"message"}. For a known address it "mails" a fresh token (a line
    ''' in outbox.txt); the reply is the same either way.
    ''' </summary>
    Public Shared Function RequestReset(dataFolder As String, email As String) As JObject
        email = email.Trim()
        SyncLock FileLock
            Dim account As Account = Find(ReadAccounts(dataFolder), Function(a) SameText(a.Email, email))
            If account IsNot Nothing Then
                Dim token As String = RandomHex(16)
                ' A new token replaces any older one for the same address.
                Dim open As List(Of String()) = ReadTokens(dataFolder).Where(Function(t) Not SameText(t(1), account.Email)).ToList()
                open.Add({token, account.Email})
                File.WriteAllLines(Path.Combine(dataFolder, "reset_tokens.txt"), open.Select(Function(t) String.Join(vbTab, t)))
                File.AppendAllText(Path.Combine(dataFolder, "outbox.txt"), account.Email & vbTab & token & vbLf)
            End If
        End SyncLock
        Return New JObject From {{"message", "If an account uses that e-mail address, a reset token has been sent to it."}}
    End Function

    ''' <summary>reset_password.php: {"message"}. A token works once.</summary>
    Public Shared Function ResetPassword(dataFolder As String, token As String, password As String) As JObject
        token = token.Trim()
        If password.Length < MinimumPasswordLength Then
            Return New JObject From {{"message", $"The password must be at least {MinimumPasswordLength} characters."}}
        End If
        SyncLock FileLock
            Dim open As List(Of String()) = ReadTokens(dataFolder)
            Dim entry As String() = open.FirstOrDefault(Function(t) token.Length > 0 AndAlso t(0) = token)
            Dim all As List(Of Account) = ReadAccounts(dataFolder)
            Dim account As Account = If(entry Is Nothing, Nothing, Find(all, Function(a) SameText(a.Email, entry(1))))
            If account Is Nothing Then Return New JObject From {{"message", "Invalid or expired token."}}

            account.Salt = RandomHex(16)
            account.Hash = HashPassword(account.Salt, password)
            WriteAccounts(dataFolder, all)
            open.Remove(entry)
            File.WriteAllLines(Path.Combine(dataFolder, "reset_tokens.txt"), open.Select(Function(t) String.Join(vbTab, t)))
        End SyncLock
        Return New JObject From {{"message", "Your password has been reset."}}
    End Function

    ''' <summary>
    ''' Marks an account paid, so login answers "expired": "True" for it. For a test's own in-process
    ''' call only; no HTTP route reaches it. Returns False when there is no such account.
    ''' </summary>
    Public Shared Function MarkPaid(dataFolder As String, username As String) As Boolean
        SyncLock FileLock
            Dim all As List(Of Account) = ReadAccounts(dataFolder)
            Dim account As Account = Find(all, Function(a) SameText(a.Username, username))
            If account Is Nothing Then Return False
            account.Paid = True
            WriteAccounts(dataFolder, all)
            Return True
        End SyncLock
    End Function

    Private Shared Function Failure(message As String) As JObject
        Return New JObject From {{"status", "error"}, {"message", message}}
    End Function

    Private Shared Function SameText(a As String, b As String) As Boolean
        Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function Find(all As List(Of Account), match As Func(Of Account, Boolean)) As Account
        Return all.FirstOrDefault(match)
    End Function

    Private Shared Function ReadAccounts(dataFolder As String) As List(Of Account)
        Dim file As String = Path.Combine(dataFolder, "accounts.txt")
        If Not IO.File.Exists(file) Then Return New List(Of Account)
        Return IO.File.ReadAllLines(file).
            Select(Function(line) line.Split(ControlChars.Tab)).
            Where(Function(f) f.Length = 5).
            Select(Function(f) New Account With {.Username = f(0), .Email = f(1), .Salt = f(2), .Hash = f(3), .Paid = f(4) = "True"}).
            ToList()
    End Function

    Private Shared Sub WriteAccounts(dataFolder As String, all As List(Of Account))
        File.WriteAllLines(Path.Combine(dataFolder, "accounts.txt"), all.Select(Function(a) a.ToString()))
    End Sub

    Private Shared Function ReadTokens(dataFolder As String) As List(Of String())
        Dim file As String = Path.Combine(dataFolder, "reset_tokens.txt")
        If Not IO.File.Exists(file) Then Return New List(Of String())
        Return IO.File.ReadAllLines(file).Select(Function(line) line.Split(ControlChars.Tab)).Where(Function(f) f.Length = 2).ToList()
    End Function

    Private Shared Function HashPassword(salt As String, password As String) As String
        Using sha As SHA256 = SHA256.Create()
            Return ToHex(sha.ComputeHash(Encoding.UTF8.GetBytes(salt & password)))
        End Using
    End Function

    Private Shared Function RandomHex(byteCount As Integer) As String
        Dim bytes(byteCount - 1) As Byte
        Using rng As New RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        Return ToHex(bytes)
    End Function

    Private Shared Function ToHex(bytes As Byte()) As String
        Return String.Concat(bytes.Select(Function(b) b.ToString("x2")))
    End Function
End Class
