Option Strict Off
Option Explicit On 

Imports ADODB
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Security.Cryptography


Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

End Class
