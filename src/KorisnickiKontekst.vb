''' <summary>
''' The logged-in user. LoginForm fills it; the panels and forms read it.
''' </summary>
Public Module KorisnickiKontekst
    Public Property LoggedInIme As String
    Public Property LoggedInUsername As String
    Public Property LoggedInRole As String
End Module
