''' <summary>Temporary folders for the tests, below the temporary HOME that test.sh sets.</summary>
Public Module TestFolders
    Function NewTempFolder() As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "teldato-tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module
