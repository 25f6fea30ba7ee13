Imports System.Configuration

Friend Module ModulGlobal

    Public ReadOnly Property ConnectionString As String
        Get
            Return ConfigurationManager.ConnectionStrings("KonekcijaNaBazu").ConnectionString
        End Get
    End Property

End Module
