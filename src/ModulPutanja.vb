Imports System.Configuration

Public Module ModulPutanja

    ' Putanja na mrežni (radni nalozi)
    Public Function GetPutanjaRadniNalozi() As String
        Return ConfigurationManager.AppSettings("PutanjaRadniNalozi").TrimEnd("\"c)
    End Function

    ' Putanja lokalne arhive
    Public Function GetPutanjaArhiva() As String
        Return ConfigurationManager.AppSettings("PutanjaArhiva").TrimEnd("\"c)
    End Function

End Module
