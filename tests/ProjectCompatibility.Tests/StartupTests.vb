''' <summary>
''' A first launch without WriteIni opens Options at start-up. The queued reply keeps the dialog and
''' presses OK, and the test then checks the default database path, two stored servers and the
''' prompt to press Start.
''' </summary>
Public Class StartupTests
    <Fact>
    Public Sub FirstLaunchOpensOptionsWithTheDefaultDatabasesAndOkAsksForStart()
        Ui.Reset()
        Dim shown As frmPCOptions = Nothing
        Ui.Answer(CType(Sub(f As Form)
                            shown = CType(f, frmPCOptions)
                            shown.cmdOK.PerformClick()
                        End Sub, Action(Of Form)))
        Dim main As frmPCMain = Ui.StartMain()
        Assert.NotNull(shown)
        Assert.Equal(Path.Combine(Ui.Folder, "PC Driver Database for Windows 2000.db"), shown.txtWtsuprnFileName2K.Text.Replace("\", "/"))
        Assert.Equal(2, Module1.NumberOfMFServers)
        Assert.Equal("MetaFrame XP server's Event Log analysis needed, press Start.", main.sbarLeft.Text)
    End Sub
End Class
