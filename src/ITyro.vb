''' <summary>
''' Callback contract receiving receipt text, errors, completion status and version messages, and
''' supplying site reference and release version.
''' </summary>
Public Interface ITyro

    Sub TyroReceipt(Message As String)
    Sub TyroError(Message As String)
    Sub TyroTransactionCompleted(Status As String, Message As String)
    Sub VersionNumber(Message As String)
    ReadOnly Property SiteReference() As String
    ReadOnly Property ProductReleaseVersion() As String
End Interface
