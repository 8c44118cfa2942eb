' An About dialog that opens the product site, starts an email to support and accepts an unlock
' code. A correct code is stored as "IsRegistered" in the application registry and sets the shared
' ASC.isRegistered flag. It then hides the unlock controls and raises the shared isRegistered
' event. If the machine-wide registry write throws, the same steps are retried against the
' per-user registry.
Imports System.ComponentModel
Public Class AboutASC

#Region "Events"
    ''' <summary>
    ''' Shared, so listeners subscribe on the class rather than on a dialog instance.
    ''' </summary>
    Public Shared Event isRegistered()
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub VisitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitButton.Click
        Call Process.Start("www.brightpath.example")
    End Sub

    Private Sub EmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailButton.Click

        Dim psi As New System.Diagnostics.ProcessStartInfo
        Dim handler As New Process()
        psi.FileName = "mailto:techsupport@brightpath.example"
        ' Shell execution lets the mailto URI reach the default mail client; output redirection
        ' requires it off, so it stays False.
        psi.UseShellExecute = True
        psi.RedirectStandardOutput = False
        handler.StartInfo = psi
        handler.Start()

    End Sub

    Private Sub AboutASC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        checkIfRegistered()
    End Sub

    Private Sub checkIfRegistered()
        ' Only hides the controls; they stay visible unless the flag is already set, both on load
        ' and after an unlock.
        If ASC.isRegistered Then
            UnlockLabel.Visible = False
            UnlockTextBox.Visible = False
            UnlockButton.Visible = False
        End If
    End Sub

    Private Sub UnlockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockButton.Click
        Try
            If Trim(UnlockTextBox.Text) = "<UNLOCK_CODE>" Then
                ' The registry write comes before the flag is set, so a failed write leaves the
                ' flag unchanged and falls to the catch.
                Application.CommonAppDataRegistry.SetValue("IsRegistered", "<UNLOCK_CODE>")
                ASC.isRegistered = True
                checkIfRegistered()
                MsgBox("Automatic System Cleaner is now registered. Keep your unlock code in case it's ever needed again.", MsgBoxStyle.Information)
                RaiseEvent isRegistered()
            Else
                MsgBox("The unlock code is incorrect", MsgBoxStyle.Critical)
                UnlockTextBox.Text = ""
            End If
        Catch ex As Exception
            ' Any exception reruns the whole check against the per-user registry.
            updateIsRegisteredByUser()
        End Try
    End Sub

    Private Sub updateIsRegisteredByUser()
        Try
            If Trim(UnlockTextBox.Text) = "<UNLOCK_CODE>" Then
                Application.UserAppDataRegistry.SetValue("IsRegistered", "<UNLOCK_CODE>")
                ASC.isRegistered = True
                checkIfRegistered()
                MsgBox("Automatic System Cleaner is now registered. Keep your unlock code in case it's ever needed again.", MsgBoxStyle.Information)
                RaiseEvent isRegistered()
            Else
                MsgBox("The unlock code is incorrect", MsgBoxStyle.Critical)
                UnlockTextBox.Text = ""
            End If
        Catch ex As Exception
            'Cannot update user profile
        End Try
    End Sub

    Private Sub AboutASC_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Me.Dispose()
    End Sub
End Class
