Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Diagnostics

Public Class BuyURL

    ' SPKey data
    Private publisher As String = "JalviVo"
    Private appName As String = "Automatic System Cleaner"
    Private appVer As String = "2007"

    ' "Buy now" URL
    Private defaultUrl As String = "http://www.shareit.com/product.html?cart=1&productid=PRODUCT_ID&stylefrom=PRODUCT_ID&cookies=1&oplayout=USA"

    ' OpenBuyUrl looks up and opens the "Buy now" URL for this
    ' software product.
    Public Sub OpenBuyUrl()
        Dim openUrl As String

        openUrl = regGetBuyURL()
        ' The shell opens the URL in the default browser.
        Diagnostics.Process.Start(openUrl)
    End Sub

    ' regGetBuyURL looks up and returns the "Buy now" URL for this
    ' software product.
    Private Function regGetBuyURL() As String
        Dim myKey As RegistryKey = Nothing
        Dim myValue As String
        Dim passportSubKey As String

        passportSubKey = _
         "SOFTWARE\Digital River\SoftwarePassport\" & _
         publisher & "\" & appName & "\" & appVer

        ' HKLM first; HKCU only when the HKLM key is absent. An HKLM key with an empty or missing
        ' BuyUrl uses the default.
        myKey = Registry.LocalMachine.OpenSubKey(passportSubKey)

        If Not myKey Is Nothing Then
            myValue = myKey.GetValue("BuyUrl")
            ' A missing value comes back as Nothing, which VB compares equal to "", so it also
            ' falls through.
            If myValue <> "" Then Return myValue
        Else
            myKey = Registry.CurrentUser.OpenSubKey(passportSubKey)
            If Not myKey Is Nothing Then
                myValue = myKey.GetValue("BuyUrl")
                If myValue <> "" Then Return myValue
            End If
        End If

        myValue = defaultUrl
        Return myValue
    End Function

End Class
