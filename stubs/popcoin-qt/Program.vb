' Stand-in for the coin's wallet (popcoin-qt.exe), not the real one: it says so, prints its
' arguments, appends them as a line to popcoin-qt.log in its working folder, and exits.
Module Program
    Sub Main(args As String())
        Dim line = String.Join(" ", args)
        Console.WriteLine("popcoin-qt stand-in (no wallet here), arguments: " & line)
        System.IO.File.AppendAllText("popcoin-qt.log", line & Environment.NewLine)
    End Sub
End Module
