' Forms and the loaded project are shared state, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestFiles
    ''' <summary>
    ''' A file given from the repository's root, found upward from the tests' output folder; the
    ''' shared samples lie in ../shared/samples beside it.
    ''' </summary>
    Function RepoFile(ByVal name As String) As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(d.FullName, "tests"))
            d = d.Parent
        Loop
        Return Path.GetFullPath(Path.Combine(d.FullName, name))
    End Function
End Module
