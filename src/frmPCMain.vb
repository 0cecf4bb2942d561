Option Strict Off
Option Explicit On
Imports MetaFrameCOM
Imports System.DirectoryServices
Imports ADODB
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Security.Cryptography

Partial Public Class frmPCMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms and COM components such as the save dialog need a single-threaded apartment.
    ''' Without this attribute, showing SaveFileDialog1 throws a ThreadStateException.
    ''' </summary>
    <System.STAThread()> Public Shared Sub Main()
        ' This call blocks until this form closes, and closing it ends the program.
        System.Windows.Forms.Application.Run(New frmPCMain)
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members are released only on an explicit Dispose. The finalizer path must not
        ' touch other objects, which may already be collected.
        If disposing Then
            ' components stays Nothing when the form holds no designer components that need
            ' disposal.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so the window handle and child controls are still
        ' released.
        MyBase.Dispose(disposing)
    End Sub

End Class
