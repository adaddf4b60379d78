' Stand-in for the maker's Norvivex4SClientArchive module (can't be had here): copies the files of
' the calls that a condition selects into an archive folder that it asks for.
Imports System.IO
Imports NorvivexSecurityManager

Namespace Norvivex4SClientArchive

    Public Class clsSClientArchive
        ''' <summary>Returns a non-empty text when files were archived.</summary>
        Public Function Main(ByVal sConnectionString As String, ByVal iUserId As Integer, ByVal sPassword As String, ByVal sWhere As String) As String
            Dim sFolder As String
            Using dlg As New FolderBrowserDialog With {.Description = "Archive folder"}
                If dlg.ShowDialog() <> DialogResult.OK Then Return ""
                sFolder = dlg.SelectedPath
            End Using
            Dim iCopied As Integer = 0
            For Each r As DataRow In clsSQLConnection.Fill("SELECT l.Path + i.FileName + CASE i.SaveType WHEN 0 THEN '.BIN' WHEN 4 THEN '.tif' WHEN 5 THEN '.tls' WHEN 6 THEN '.MP3' ELSE '.WAV' END FROM OfflineCallInfo i INNER JOIN OfflinePath l ON i.LocationID = l.CallId WHERE i.CallId IN (SELECT CallId FROM OfflineCallInfo WHERE " & sWhere & ")").Rows
                Dim sFile As String = clsFileInfo.GetFilePath(r(0).ToString)
                If Not clsFileInfo.GetCheckedPath(sFile, "") Then Continue For
                File.Copy(sFile, Path.Combine(sFolder, Path.GetFileName(sFile)), True)
                iCopied += 1
            Next
            Return If(iCopied > 0, iCopied & " file(s) archived", "")
        End Function
    End Class

End Namespace
