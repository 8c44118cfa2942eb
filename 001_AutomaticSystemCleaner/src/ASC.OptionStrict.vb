Option Strict On
Option Explicit On 

Imports System.Security.Permissions
Imports System.Management

Partial Public Class ASC
    Inherits System.Windows.Forms.Form

End Class
