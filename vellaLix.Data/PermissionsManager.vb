Public Class PermissionsManager
    ''' <summary>The logged-in user, set by the program at login.</summary>
    Public Shared Property CurrentUser As Users
End Class
