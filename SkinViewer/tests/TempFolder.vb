' libgdiplus crashes when two threads draw text at once, and every skin test draws the screens' texts.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Module TempFolder

    Function Create() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath, "skinviewer-tests-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module
