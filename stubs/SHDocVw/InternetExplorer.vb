' Stand-in for Internet Explorer's COM object (SHDocVw.InternetExplorer), which these machines lack.
' It opens no browser: Navigate writes the address it is asked to open to standard output.
Namespace SHDocVw
    Public Class InternetExplorer
        Public Property Visible As Boolean

        Public Sub Navigate(ByVal URL As String)
            Console.WriteLine("Navigate: " & URL)
        End Sub
    End Class
End Namespace
