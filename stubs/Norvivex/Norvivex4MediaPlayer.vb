' Stand-in for the maker's media player control Norvivex4MediaPlayer (a device: can't be had here).
' It plays nothing: it lists the recordings that it would play and logs each play.
Imports NorvivexSecurityManager
Imports NorvivexCoDataBaseManagement

Namespace Norvivex4MediaPlayer

    Public Class NorvivexMediaPlayerUC
        Inherits UserControl

        Private lstPlaying As New ListBox With {.Dock = DockStyle.Fill}
        Public Property Volume As Integer

        Public Sub New()
            Controls.Add(lstPlaying)
        End Sub

        ''' <summary>Items that the player shows as playing.</summary>
        Public ReadOnly Property Playing As ListBox.ObjectCollection
            Get
                Return lstPlaying.Items
            End Get
        End Property

        ''' <summary>sQueryAndTable is "select CallId ...|table": the calls to play and their table.</summary>
        Public Sub Init(ByVal sConnectionString As String, ByVal iUserId As Integer, ByVal sPassword As String, ByVal sQueryAndTable As String)
            Dim iBar As Integer = sQueryAndTable.LastIndexOf("|")
            Dim sQuery As String = sQueryAndTable.Substring(0, iBar)
            Dim sTable As String = sQueryAndTable.Substring(iBar + 1)
            lstPlaying.Items.Clear()
            Dim log As New clsPlayedLog
            For Each r As DataRow In clsSQLConnection.Fill("SELECT i.CallId, l.Path + i.FileName + CASE i.SaveType WHEN 0 THEN '.BIN' WHEN 4 THEN '.tif' WHEN 5 THEN '.tls' WHEN 6 THEN '.MP3' ELSE '.WAV' END AS path FROM " & sTable & " i INNER JOIN OfflinePath l ON i.LocationID = l.CallId WHERE i.CallId IN (" & sQuery & ")").Rows
                lstPlaying.Items.Add("Playing " & clsFileInfo.GetFilePath(r("path").ToString))
                Dim sMsg As String = ""
                log.AddLog(iUserId, r("CallId").ToString, False, clsPlayedLog.CallInfoActionType.Play, sMsg)
                clsSQLConnection.Execute("UPDATE " & sTable & " SET Played = 1 WHERE CallId = @p0", r("CallId"))
            Next
        End Sub
    End Class

End Namespace
