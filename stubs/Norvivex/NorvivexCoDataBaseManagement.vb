' Stand-in for the maker's NorvivexCoDataBaseManagement library (can't be had here): writes call
' fields, the usage log, cartables, cards and channels in the module's database, with only the
' members the module calls.
Imports System.Globalization
Imports System.Net
Imports NorvivexSecurityManager

Namespace NorvivexCoDataBaseManagement

    Public Class clsOfflineCallInfo
        Public Enum ColumnName
            Comment
            SendCount
            UserComment
            IsLock
            PlayedCount
            Reserved
            IsDeleted
            SecurityCartablId
        End Enum

        ''' <summary>
        ''' Sets one field of the call (text when bText is True, else a number) in sTable, OfflineCallInfo
        ''' when empty. True when exactly one row changed.
        ''' </summary>
        Public Function SetFiled(ByVal sCallId As String, ByVal col As ColumnName, ByVal sValue As String, ByVal bText As Boolean, ByVal sTable As String) As Boolean
            Dim sColumn As String
            Select Case col
                Case ColumnName.Comment, ColumnName.UserComment
                    sColumn = "Comment"
                Case ColumnName.SendCount, ColumnName.PlayedCount
                    sColumn = "Played"
                Case ColumnName.IsLock, ColumnName.Reserved
                    sColumn = "PlayLock"
                Case Else
                    sColumn = col.ToString
            End Select
            If sTable = "" Then sTable = "OfflineCallInfo"
            Dim value As Object = If(bText, CObj(sValue), CObj(CInt(sValue)))
            Return clsSQLConnection.Execute("UPDATE " & sTable & " SET " & sColumn & " = @p0 WHERE CallId = @p1", value, New Guid(sCallId)) = 1
        End Function
    End Class

    Public Class clsPlayedLog
        ''' <summary>One member for each action of the usage report, in its order.</summary>
        Public Enum CallInfoActionType
            Play = 0
            SendeTo = 1
            CopyWithOutPlay = 1
            Cartable = 2
            Archive = 3
            ViewFax = 4
            Find = 5
            Properties = 6
            Locking = 7
            UnLock = 8
            Delete = 9
            GPlay = 10
        End Enum

        ''' <summary>Writes one usage row; False with the reason in sMsg when it can't.</summary>
        Public Function AddLog(ByVal iUserId As Integer, ByVal sCallId As String, ByVal bGPlay As Boolean, ByVal mode As CallInfoActionType, ByRef sMsg As String) As Boolean
            Try
                Dim now As DateTime = DateTime.Now
                Dim pc As New PersianCalendar
                Dim sDateP As String = pc.GetYear(now).ToString("0000") & "/" & pc.GetMonth(now).ToString("00") & "/" & pc.GetDayOfMonth(now).ToString("00")
                Dim sIP As String = "127.0.0.1"
                For Each a As IPAddress In Dns.GetHostAddresses(Dns.GetHostName())
                    If a.AddressFamily = Sockets.AddressFamily.InterNetwork Then sIP = a.ToString : Exit For
                Next
                clsSQLConnection.Execute("INSERT INTO PlayedLog (CallId, iCPId, chSystemUserName, chUserName, iUserId, chIP, chDateP, chDateG, chTime, bProfPlay, iProjectCd, iType) " &
                                         "SELECT @p0, 0, @p1, chName, iId, @p2, @p3, @p4, @p5, @p6, 0, @p7 FROM Users WHERE iId = @p8",
                                         New Guid(sCallId), Environment.MachineName, sIP, sDateP, now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture),
                                         now.ToString("HH:mm:ss", CultureInfo.InvariantCulture), bGPlay, CInt(mode), iUserId)
                Return True
            Catch ex As Exception
                sMsg = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>The distinct computer names of the usage log, "~"-separated.</summary>
        Public Function GetSystemNames() As String
            Dim s As String = ""
            For Each r As DataRow In clsSQLConnection.Fill("SELECT DISTINCT chSystemUserName FROM PlayedLog").Rows
                s &= r(0).ToString & "~"
            Next
            Return s
        End Function
    End Class

    Public Class clsSecurityCartabls
        ''' <summary>The stored cartable name as text.</summary>
        Public Function GetUTF8(ByVal s As Object) As String
            If TypeOf s Is Byte() Then Return Text.Encoding.UTF8.GetString(DirectCast(s, Byte()))
            Return s.ToString
        End Function

        ''' <summary>A stored colour: an ARGB number, a name or #rrggbb.</summary>
        Public Shared Function GetColor(ByVal s As String) As Color
            Dim iArgb As Integer
            If Integer.TryParse(s, iArgb) Then Return Color.FromArgb(iArgb)
            Return ColorTranslator.FromHtml(s)
        End Function
    End Class

    Public Class clsCartablsVirtualCache
        ''' <summary>The user's cartables as "id|name|color~...".</summary>
        Public Function GetCardtabls(ByVal uc As clsSecurityManager) As String
            Dim s As String = ""
            For Each r As DataRow In clsSQLConnection.Fill("SELECT c.ID, c.CartableName, c.CartableColor FROM Cartables c INNER JOIN UserCartables u ON c.ID = u.CartableId WHERE u.iUserId = @p0 ORDER BY c.ID", uc.m_UserInfo.iId).Rows
                If s.Length > 0 Then s &= "~"
                s &= r(0).ToString & "|" & r(1).ToString & "|" & r(2).ToString
            Next
            Return s
        End Function
    End Class

    Public Class clsArchiveServerHelper
        Public Sub SetCardActivity(ByVal sServer As String, ByVal sCardNum As String, ByVal bActive As Boolean)
            clsSQLConnection.Execute("UPDATE OfflineCard SET Active = @p0 WHERE CardNum = @p1 AND RecordServerId IN (SELECT ServerId FROM OfflineRecordServers WHERE ServerName = @p2)", bActive, CInt(sCardNum), sServer)
        End Sub
    End Class

    Public Class clsChannel
        Public Shared Function Rename(ByVal iChannelId As Integer, ByVal sName As String) As Boolean
            Return clsSQLConnection.Execute("UPDATE OfflineChannel SET name = @p0 WHERE ChannelId = @p1", sName, iChannelId) = 1
        End Function
    End Class

    Public Class clsMediaTypes
        ''' <summary>The usage types that a user's missing rights leave out of the usage report.</summary>
        Public Enum MediaTypes
            Prepare = 11
            CallMessage = 12
            SendMessage = 13
            FaxMessage = 14
            AudioConference = 15
            Monitoring = 16
            VoiceRecord = 17
            Conference = 18
        End Enum
    End Class

End Namespace
