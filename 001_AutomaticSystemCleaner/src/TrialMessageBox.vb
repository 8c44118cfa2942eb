' A trial notice dialog whose text is set through setMessageText, and whose buttons close it, open
' the purchase page found by BuyURL, or open AboutASC and close.
Imports System.ComponentModel

Public Class TrialMessageBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' Opens the purchase URL stored in the registry, or BuyURL's built-in default if none is
    ''' found, and leaves this dialog open.
    ''' </summary>
    Private Sub PurchaseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseButton.Click
        Dim BuyPage As New BuyURL
        BuyPage.OpenBuyUrl()

    End Sub


    Public Property setMessageText() As String
        Get
            Return messageText
        End Get
        Set(ByVal Value As String)
            messageText = Value
            Message1.Text = messageText
        End Set
    End Property

    Private Sub TrialMessageBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Disposing on close means a closed instance cannot be shown again, so each display needs a
    ''' new TrialMessageBox.
    ''' </summary>
    Private Sub TrialMessageBox_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Dispose()
    End Sub

    Private Sub UnlockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockButton.Click
        Dim EnterPassword As New AboutASC
        EnterPassword.Show()
        Me.Close()
    End Sub

    Private messageText As String
End Class
