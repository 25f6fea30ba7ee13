' Stand-in for Windows Explorer, which can't be had on these machines: the start command and the
' tests put its folder on PATH, so MapeRNaForm's "explorer.exe" runs this. It opens nothing; it
' reports the folder it was asked to open on its output and in explorer.log in the temp folder.
Module Explorer
    Sub Main(args As String())
        Dim izvjestaj = "explorer: " & String.Join(" ", args).Trim(""""c)
        Console.WriteLine(izvjestaj)
        IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetTempPath(), "explorer.log"), izvjestaj & Environment.NewLine)
    End Sub
End Module
