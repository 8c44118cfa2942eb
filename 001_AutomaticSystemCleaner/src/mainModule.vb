Imports System.Management

Module mainModule
    ' Declare a instance of a class to activate the ASC application when an instance of ASC is not already running
    <STAThread()> _
    Public Sub Main(ByVal cmdArgs() As String)
        Try
            Dim frmStartup As ASC
            Dim bRunMinimized As Boolean = False
            Dim i As Integer
            ' Only slot 0 is read; it must be "True" or "False", as other text fails the Boolean
            ' conversion and startup ends in the Catch with its message.
            If cmdArgs.Length > 0 Then
                ' Place the correct command line argument for minimizing the application in the array slot 0 for runMinimized startup option
                For i = 0 To UBound(cmdArgs)
                    ' Convert the first argument to a Boolean.  The argument value should be "True" if it is to be used.
                    bRunMinimized = cmdArgs(0)
                Next
            End If
            ' Must run before the first form is created.
            Application.EnableVisualStyles()
            frmStartup = New ASC()
            frmStartup.runMinimized = bRunMinimized
            Application.Run(frmStartup)
        Catch exp As Exception
            MsgBox(exp.Message.ToString(), MsgBoxStyle.Critical)
        End Try
    End Sub
End Module
