Partial Class TrialMessageBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents PurchaseButton As System.Windows.Forms.Button
    Friend WithEvents Message1 As System.Windows.Forms.Label
    Friend WithEvents UnlockButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TrialMessageBox))
        Me.Message1 = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.PurchaseButton = New System.Windows.Forms.Button
        Me.UnlockButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Message1
        '
        Me.Message1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Message1.Location = New System.Drawing.Point(8, 16)
        Me.Message1.Name = "Message1"
        Me.Message1.Size = New System.Drawing.Size(472, 64)
        Me.Message1.TabIndex = 0
        Me.Message1.Text = "This is the trial version of Automatic System Cleaner. It has the same functional" & _
            "ity as the full version except that it will become unusable after the trial peri" & _
            "od of 15 days has ended. To unlock Automatic System Cleaner and receive free lif" & _
            "etime upgrades, please click on the Purchase button. After purchasing this applic" & _
            "ation an unlock code will be sent to you by email."
        '
        'OKButton
        '
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Location = New System.Drawing.Point(114, 81)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(64, 32)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        '
        'PurchaseButton
        '
        Me.PurchaseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PurchaseButton.Location = New System.Drawing.Point(204, 81)
        Me.PurchaseButton.Name = "PurchaseButton"
        Me.PurchaseButton.Size = New System.Drawing.Size(64, 32)
        Me.PurchaseButton.TabIndex = 2
        Me.PurchaseButton.Text = "Purchase"
        '
        'UnlockButton
        '
        Me.UnlockButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.UnlockButton.Location = New System.Drawing.Point(294, 81)
        Me.UnlockButton.Name = "UnlockButton"
        Me.UnlockButton.Size = New System.Drawing.Size(72, 32)
        Me.UnlockButton.TabIndex = 3
        Me.UnlockButton.Text = "Enter Unlock Code"
        '
        'TrialMessageBox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 118)
        Me.Controls.Add(Me.UnlockButton)
        Me.Controls.Add(Me.PurchaseButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Message1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TrialMessageBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trial Version of Automatic System Cleaner"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
