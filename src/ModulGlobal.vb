Imports System.Configuration
Imports System.Security.Cryptography

Friend Module ModulGlobal

    Public ReadOnly Property ConnectionString As String
        Get
            Return ConfigurationManager.ConnectionStrings("KonekcijaNaBazu").ConnectionString
        End Get
    End Property

    ''' <summary>
    ''' A password as tblUsPr.Password keeps it: a random salt and the PBKDF2 (SHA-256) hash of the
    ''' password with that salt, both in Base64, joined by ":".
    ''' </summary>
    Public Function ZastitiLozinku(lozinka As String) As String
        Dim sol(15) As Byte
        Using rng = RandomNumberGenerator.Create()
            rng.GetBytes(sol)
        End Using
        Return Convert.ToBase64String(sol) & ":" & Convert.ToBase64String(HashLozinke(lozinka, sol))
    End Function

    ''' <summary>True when the password hashed with the salt of the stored value gives its hash.</summary>
    Public Function ProvjeriLozinku(lozinka As String, zapis As String) As Boolean
        Dim dijelovi = zapis.Split(":"c)
        If dijelovi.Length <> 2 Then Return False
        Return HashLozinke(lozinka, Convert.FromBase64String(dijelovi(0))).SequenceEqual(Convert.FromBase64String(dijelovi(1)))
    End Function

    Private Function HashLozinke(lozinka As String, sol As Byte()) As Byte()
        Using pbkdf2 As New Rfc2898DeriveBytes(lozinka, sol, 100000, HashAlgorithmName.SHA256)
            Return pbkdf2.GetBytes(32)
        End Using
    End Function

End Module
