' Stand-in for Microsoft.VisualBasic's Dir(PathName), built into MD2xp off Windows. Mono's Dir
' matches file names case-sensitively even with MONO_IOMAP=all, so QuickRun's Dir("md2xp2.bas")
' missed MD2xp2.bas, which Windows finds. This one finds a file name in any case, in a path
' written with Windows' backslashes too.
Friend Module VisualBasicDir
    Function Dir(ByVal PathName As String) As String
        PathName = PathName.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Dim Name = IO.Path.GetFileName(PathName)
        For Each Found In IO.Directory.GetFiles(IO.Path.GetDirectoryName(IO.Path.GetFullPath(PathName)))
            If String.Equals(IO.Path.GetFileName(Found), Name, StringComparison.OrdinalIgnoreCase) Then Return IO.Path.GetFileName(Found)
        Next
        Return ""
    End Function
End Module
