Imports System.Text.RegularExpressions
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

''' <summary>
''' Numbers are kept as the text scraped from the page.
''' </summary>
Public Class LotteryNumbers
    Public Property WarmHotArray As String()
    Public Property CoolColdArray As String()
End Class

''' <summary>
''' Opens headless Chrome, reads the hot and cold table, and returns two ascending lists.
''' </summary>
Public Module LotteryNumberExtractor
    Public Function ExtractLotteryNumbers() As LotteryNumbers
        ' Set up ChromeDriver options with additional switches
        Dim options As New ChromeOptions()
        options.AddArgument("--headless") ' Run Chrome in headless mode (without GUI)
        options.AddArgument("--no-sandbox") ' Chromium refuses to start as root without it
        options.AddArgument("--disable-gpu") ' Disable GPU hardware acceleration
        options.AddArgument("--ignore-certificate-errors") ' Ignore SSL certificate errors
        options.AddArgument("--ignore-ssl-errors") ' Ignore general SSL errors
        options.AddArgument("--window-size=1920,1200") ' Set window size for proper rendering

        ' Set up the ChromeDriver service
        Dim service As ChromeDriverService = ChromeDriverService.CreateDefaultService()
        service.HideCommandPromptWindow = True ' Hide the command prompt window

        ' Initialize the IWebDriver with the specified options and service
        Dim driver As IWebDriver = New ChromeDriver(service, options)

        ' The driver is quit in Finally on every path. That includes the 10-second wait timing
        ' out, which throws WebDriverTimeoutException.
        Try
            ' Define the URL of the webpage
            Dim url As String = ServiceUrl("http://www.lotterypowerpicks.com/pb_hotcold.htm")
            ' Navigate to the URL
            driver.Navigate().GoToUrl(url)

            ' Wait for the element to be present using WebDriverWait
            Dim wait As WebDriverWait = New WebDriverWait(driver, TimeSpan.FromSeconds(10))
            ' Locate the element on the webpage by its ID
            Dim element As IWebElement = wait.Until(Function(d) d.FindElement(By.Id("p0tab0")))

            ' Extract the lottery numbers and split the string into two parts using regex 
            ' to split where " Cool + Cold " appears
            Dim parts() As String = Regex.Split(element.Text, "\sCool\s\+\sCold\s")
            ' Get the first part which contains the warm/hot numbers
            Dim hotNo As String = parts(0).Trim()
            ' Get the second part which contains the cool/cold numbers
            Dim coldNo As String = If(parts.Length > 1, parts(1).Trim(), String.Empty)

            ' Filter out empty strings from the resulting array
            Dim filteredHotNo() As String = Regex.Split(hotNo, "\D+").Where(Function(n) Not String.IsNullOrEmpty(n)).ToArray()
            ' Without the "Cool + Cold" marker, coldNo is empty and this array has no items.
            Dim filteredColdNo() As String = Regex.Split(coldNo, "\D+").Where(Function(n) Not String.IsNullOrEmpty(n)).ToArray()

            ' Keep numbers while each one is greater than the previous number
            Dim removeSequentialNumbers As Func(Of String(), String()) =
                Function(numbers As String()) As String()
                    Dim filteredNumbers As New List(Of String)()
                    ' Starting at -1 means the first parsed number, even 0, is always kept.
                    Dim previousNumber As Integer = -1

                    For Each numStr In numbers
                        Dim currentNumber As Integer
                        ' Tokens too large for Integer fail to parse and are skipped without
                        ' ending the run.
                        If Integer.TryParse(numStr, currentNumber) Then
                            ' Keeps only the leading ascending run, e.g. 3 12 25 7 40 keeps 3, 12,
                            ' 25.
                            If currentNumber > previousNumber Then
                                filteredNumbers.Add(numStr)
                                previousNumber = currentNumber
                            Else
                                Exit For
                            End If
                        End If
                    Next

                    Return filteredNumbers.ToArray()
                End Function

            ' Each list is cut on its own, so the hot cutoff does not affect the cold one.
            Dim filteredArrayWarmHotNo() As String = removeSequentialNumbers(filteredHotNo)
            Dim filteredArrayCoolColdNo() As String = removeSequentialNumbers(filteredColdNo)

            ' Create a new instance of LotteryNumbers to store the extracted numbers
            Dim lotteryNumbers As New LotteryNumbers()
            ' Assign the filtered number arrays to the LotteryNumbers object
            lotteryNumbers.WarmHotArray = filteredArrayWarmHotNo
            lotteryNumbers.CoolColdArray = filteredArrayCoolColdNo

            ' Return the populated LotteryNumbers object
            Return lotteryNumbers
        Finally
            ' Close the WebDriver instance
            driver.Quit()
        End Try
    End Function
End Module
