' Stand-in for the GoldWave audio editor (can't be had here): it edits nothing, it writes out the
' file it was given, to its console and to GoldWave.log beside it.
Imports System
Imports System.IO

Module GoldWave
    Sub Main(ByVal args() As String)
        Dim sFile As String = String.Join(" ", args)
        Console.WriteLine("GoldWave: " & sFile)
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GoldWave.log"), sFile & Environment.NewLine)
    End Sub
End Module
