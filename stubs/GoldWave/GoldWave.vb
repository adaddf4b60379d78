' Stand-in for the GoldWave audio editor (can't be had here): it edits nothing, it writes out the
' file it was given, to its console and to GoldWave.log in the temporary folder.
Imports System
Imports System.IO

Module GoldWave
    Sub Main(ByVal args() As String)
        Dim sFile As String = String.Join(" ", args)
        Console.WriteLine("GoldWave: " & sFile)
        File.AppendAllText(Path.Combine(Path.GetTempPath(), "GoldWave.log"), sFile & Environment.NewLine)
    End Sub
End Module
