Partial Class AboutASC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents VisitButton As System.Windows.Forms.Button
    Friend WithEvents EmailButton As System.Windows.Forms.Button
    Friend WithEvents UnlockTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UnlockLabel As System.Windows.Forms.Label
    Friend WithEvents UnlockButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AboutASC))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.VisitButton = New System.Windows.Forms.Button()
        Me.EmailButton = New System.Windows.Forms.Button()
        Me.UnlockTextBox = New System.Windows.Forms.TextBox()
        Me.UnlockLabel = New System.Windows.Forms.Label()
        Me.UnlockButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Automatic System Cleaner Version 2007.04.15"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(296, 40)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Published by Brightpath Labs. Visit www.brightpath.example for more information or to purc" & _
            "hase Automatic System Cleaner."
        '
        'OKButton
        '
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Location = New System.Drawing.Point(17, 64)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(72, 32)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "OK"
        '
        'VisitButton
        '
        Me.VisitButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.VisitButton.Location = New System.Drawing.Point(225, 64)
        Me.VisitButton.Name = "VisitButton"
        Me.VisitButton.Size = New System.Drawing.Size(72, 32)
        Me.VisitButton.TabIndex = 5
        Me.VisitButton.Text = "Visit Brightpath Labs"
        '
        'EmailButton
        '
        Me.EmailButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EmailButton.Location = New System.Drawing.Point(105, 64)
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(104, 32)
        Me.EmailButton.TabIndex = 4
        Me.EmailButton.Text = "Email Tech Support/Feedback"
        '
        'UnlockTextBox
        '
        Me.UnlockTextBox.Location = New System.Drawing.Point(104, 32)
        Me.UnlockTextBox.Name = "UnlockTextBox"
        Me.UnlockTextBox.Size = New System.Drawing.Size(96, 20)
        Me.UnlockTextBox.TabIndex = 1
        Me.UnlockTextBox.Text = ""
        '
        'UnlockLabel
        '
        Me.UnlockLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.UnlockLabel.Location = New System.Drawing.Point(8, 34)
        Me.UnlockLabel.Name = "UnlockLabel"
        Me.UnlockLabel.Size = New System.Drawing.Size(96, 16)
        Me.UnlockLabel.TabIndex = 7
        Me.UnlockLabel.Text = "Enter Unlock Code:"
        '
        'UnlockButton
        '
        Me.UnlockButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.UnlockButton.Location = New System.Drawing.Point(208, 29)
        Me.UnlockButton.Name = "UnlockButton"
        Me.UnlockButton.Size = New System.Drawing.Size(56, 24)
        Me.UnlockButton.TabIndex = 2
        Me.UnlockButton.Text = "Unlock"
        '
        'AboutASC
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(314, 152)
        Me.Controls.Add(Me.UnlockButton)
        Me.Controls.Add(Me.UnlockLabel)
        Me.Controls.Add(Me.UnlockTextBox)
        Me.Controls.Add(Me.EmailButton)
        Me.Controls.Add(Me.VisitButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AboutASC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Automatic System Cleaner"
        Me.ResumeLayout(False)

    End Sub

End Class
