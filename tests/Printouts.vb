Imports System.IO

''' <summary>The PDFs that the cups-pdf default printer writes to $HOME/PDF, read back as text.</summary>
Friend Module Printouts
    Public ReadOnly Folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Public Function Existing() As HashSet(Of String)
        ' A missing folder gives an empty set, so every printout found later counts as new.
        Return New HashSet(Of String)(If(Directory.Exists(Folder), Directory.GetFiles(Folder, "*.pdf"), New String() {}))
    End Function

    ''' <summary>Waits for count new printouts and returns their text, oldest first.</summary>
    Public Function NewOnes(ByVal before As HashSet(Of String), ByVal count As Integer, Optional ByVal seconds As Integer = 60) As List(Of String)
        Dim found As New List(Of String)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do
            ' Polls every half second until count new files exist or the deadline passes. At the
            ' deadline it returns what it has, and callers catch a shortfall by checking the
            ' count. Files with the same write time are ordered by name.
            found = Existing().Where(Function(f) Not before.Contains(f)).OrderBy(Function(f) File.GetLastWriteTime(f)).ThenBy(Function(f) f).ToList()
            If found.Count >= count OrElse DateTime.Now > deadline Then Exit Do
            Threading.Thread.Sleep(500)
        Loop
        ' A further second passes before any file found is read.
        Threading.Thread.Sleep(1000)
        Return found.Select(AddressOf Text).ToList()
    End Function

    Private Function Text(ByVal pdf As String) As String
        ' -layout keeps the columns in place, and "-" sends the text to standard output. The
        ' output is read to its end before WaitForExit, so a full pipe cannot stall the process.
        Dim run As New Process With {.StartInfo = New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        run.Start()
        Dim result As String = run.StandardOutput.ReadToEnd()
        run.WaitForExit()
        Return result
    End Function
End Module
