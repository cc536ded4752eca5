' Stand-in for the maker's shared library to000_Sys, which no registry serves: only the key
' number that dg2k004 reads in its KeyDown handler.

Namespace to000_Sys

    Public Class to000

        ''' <summary>
        ''' The pressed key's code, plus 1800 while Ctrl is held (Ctrl+C gives 1867). The Boolean
        ''' changes nothing.
        ''' </summary>
        Public Shared Function GetKeyNumber(ByVal sender As Object, ByVal e As KeyEventArgs, ByVal bFlag As Boolean) As Integer
            Dim n As Integer = e.KeyCode
            If e.Control Then n += 1800
            Return n
        End Function

    End Class

End Namespace
