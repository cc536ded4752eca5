' Stand-in for the maker's shared library SBSTools, which no registry serves: only the members
' that dg2k004 calls (the message types, the user's language and the text lookup).

Namespace SBSTools

    Public Enum MsgType
        INFO
        ERR
        MSG
        NOTICE
        WARN
    End Enum

    Public Class SysVar
        ''' <summary>The user's language; "DE" unless the caller sets another.</summary>
        Public Shared Gs_LANG As String = "DE"
    End Class

    Public Class ks001

        Private Shared ReadOnly Keys() As String = {"BTN_OK", "BTN_CANCEL", "BTN_RETRY", "BTN_IGNORE", "BTN_YES", "BTN_NO",
            "BTN_DETAILS", "DG2K004_INFO", "DG2K004_ERROR", "DG2K004_NACHRICHT", "DG2K004_WARNUNG"}
        Private Shared ReadOnly Texts As New Dictionary(Of String, String()) From {
            {"DE", {"OK", "Abbrechen", "Wiederholen", "Ignorieren", "Ja", "Nein", "Details", "Information", "Fehler", "Nachricht", "Warnung"}},
            {"EN", {"OK", "Cancel", "Retry", "Ignore", "Yes", "No", "Details", "Information", "Error", "Notice", "Warning"}}}

        ''' <summary>The text of a key in a language and section; a key the table lacks comes back as itself.</summary>
        Public Shared Function GetText(ByVal Lang As String, ByVal Section As String, ByVal Key As String) As String
            Dim i As Integer = Array.IndexOf(Keys, Key)
            If Section = "FORM" AndAlso i >= 0 AndAlso Texts.ContainsKey(Lang) Then Return Texts(Lang)(i)
            Return Key
        End Function

    End Class

End Namespace
