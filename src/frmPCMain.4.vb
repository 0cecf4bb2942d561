Imports Project_Compatibility.frmSplash
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports System.Security.Principal
Imports System.security.permissions
Imports System.Media

Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form
#Region "Form Designer Code"

#End Region


End Class
