Public Class TransactionHistoryFormatter
    ''' <summary>The history with a new line, dated now, by the user.</summary>
    Public Shared Function TransactionEdited(history As String, userName As String, changes As String, note As String) As String
        Return (history & vbCrLf & Now.ToString("dd/MM/yyyy HH:mm") & " " & userName & ": " & note & changes).Trim()
    End Function
End Class
