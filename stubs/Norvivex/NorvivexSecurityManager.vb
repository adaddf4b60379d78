' Stand-in for the maker's NorvivexSecurityManager library (can't be had here): the connection the
' host hands over, sign-in (a plain stand-in that reads the user and rights from the database),
' recording paths and the user and channel lists, with only the members the module calls.
Imports System.IO

Namespace NorvivexSecurityManager

    Public Class clsSQLConnection
        ''' <summary>The connection string that the host hands over.</summary>
        Public Shared sConnectionString As String = ""

        ''' <summary>Gives back an open connection on sConnectionString: the one passed in while it is still usable.</summary>
        Public Function SimpleConnectToDB(ByVal conn As SqlConnection) As SqlConnection
            If conn IsNot Nothing AndAlso conn.State = ConnectionState.Open Then Return conn
            If conn Is Nothing OrElse conn.State <> ConnectionState.Closed Then
                If conn IsNot Nothing Then conn.Dispose()
                conn = New SqlConnection(sConnectionString)
            ElseIf conn.ConnectionString = "" Then
                conn.ConnectionString = sConnectionString
            End If
            conn.Open()
            Return conn
        End Function

        Friend Shared Function Open() As SqlConnection
            Dim conn As New SqlConnection(sConnectionString)
            conn.Open()
            Return conn
        End Function

        Friend Shared Function Fill(ByVal sQuery As String, ByVal ParamArray values() As Object) As DataTable
            Using conn As SqlConnection = Open(), cmd As SqlCommand = Command(conn, sQuery, values), da As New SqlDataAdapter(cmd)
                Dim tb As New DataTable
                da.Fill(tb)
                Return tb
            End Using
        End Function

        Friend Shared Function Execute(ByVal sQuery As String, ByVal ParamArray values() As Object) As Integer
            Using conn As SqlConnection = Open(), cmd As SqlCommand = Command(conn, sQuery, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>The values become the parameters @p0, @p1, ... of the query.</summary>
        Friend Shared Function Command(ByVal conn As SqlConnection, ByVal sQuery As String, ByVal values() As Object) As SqlCommand
            Dim cmd As New SqlCommand(sQuery, conn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function
    End Class

    Public Class clsCartableRight
        Public m_sId As String
        Public m_bDelete As Boolean
        Public m_bPlay As Boolean
        Public m_bEdit As Boolean
    End Class

    Public Structure TChannel
        Public m_bActive As Boolean
        Public m_channelnum As String
        Public m_nCardNum As String
        Public m_sServer As String
    End Structure

    Public Class clsUserInfo
        Public iId As Integer
        Public chName As String
        Public bAccessToPRecordsList As Boolean
        Public bAccessToDRecordsList As Boolean
        Public bAccessToWRecordsList As Boolean
        Public bAccessToWPhoneBook As Boolean
        Public bAccessToRFax As Boolean
        Public bAccessToCartables As Boolean
        ''' <summary>Nothing when the user has no cartable.</summary>
        Public arCartabls As List(Of clsCartableRight)
        Public arChannels As List(Of TChannel)
    End Class

    ''' <summary>Sign-in: a plain stand-in that checks the password stored in Users.</summary>
    Public Class clsSecurityManager
        Public m_UserInfo As clsUserInfo

        ''' <summary>Reads the user, rights, cartables and channels; False for an unknown user or a wrong password.</summary>
        Public Function Login(ByVal iUserId As Integer, ByVal sPassword As String) As Boolean
            Dim tb As DataTable = clsSQLConnection.Fill("SELECT * FROM Users WHERE iId = @p0", iUserId)
            If tb.Rows.Count = 0 OrElse tb.Rows(0)("chPassword").ToString <> sPassword Then Return False
            Dim r As DataRow = tb.Rows(0)
            Dim info As New clsUserInfo
            info.iId = iUserId
            info.chName = r("chName").ToString
            info.bAccessToPRecordsList = Flag(r("bAccessToPRecordsList"))
            info.bAccessToDRecordsList = Flag(r("bAccessToDRecordsList"))
            info.bAccessToWRecordsList = Flag(r("bAccessToWRecordsList"))
            info.bAccessToWPhoneBook = Flag(r("bAccessToWPhoneBook"))
            info.bAccessToRFax = Flag(r("bAccessToRFax"))
            info.bAccessToCartables = Flag(r("bAccessToCartables"))
            For Each c As DataRow In clsSQLConnection.Fill("SELECT CartableId, bDelete, bPlay, bEdit FROM UserCartables WHERE iUserId = @p0 ORDER BY CartableId", iUserId).Rows
                If info.arCartabls Is Nothing Then info.arCartabls = New List(Of clsCartableRight)
                info.arCartabls.Add(New clsCartableRight With {.m_sId = c("CartableId").ToString, .m_bDelete = Flag(c("bDelete")), .m_bPlay = Flag(c("bPlay")), .m_bEdit = Flag(c("bEdit"))})
            Next
            info.arChannels = New List(Of TChannel)
            For Each c As DataRow In clsSQLConnection.Fill("SELECT rs.ServerName, ca.CardNum, c.ChannelNum, ca.Active FROM OfflineChannel c INNER JOIN OfflineCard ca ON c.CardId = ca.CardId INNER JOIN OfflineRecordServers rs ON ca.RecordServerId = rs.ServerId").Rows
                info.arChannels.Add(New TChannel With {.m_bActive = Flag(c("Active")), .m_channelnum = c("ChannelNum").ToString, .m_nCardNum = c("CardNum").ToString, .m_sServer = c("ServerName").ToString})
            Next
            m_UserInfo = info
            Return True
        End Function

        Private Shared Function Flag(ByVal o As Object) As Boolean
            Return Not IsDBNull(o) AndAlso CBool(o)
        End Function
    End Class

    Public Class clsFileInfo
        ''' <summary>The recording's path as stored, with its folder separators made usable on this machine.</summary>
        Public Shared Function GetFilePath(ByVal sPath As String) As String
            If sPath Is Nothing Then Return ""
            Return sPath.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        ''' <summary>True when the file is there; otherwise the user is told and False comes back.</summary>
        Public Shared Function GetCheckedPath(ByVal sPath As String, ByVal sServer As String) As Boolean
            If File.Exists(sPath) Then Return True
            MessageBox.Show("File not found: " & sPath, "File", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Function
    End Class

    Public Class clsUsers
        Public Class clsAllUsers
            Inherits List(Of clsUserInfo)
        End Class

        Public m_Users As New clsAllUsers

        ''' <summary>The users this user may see: the user and those the user manages.</summary>
        Public Sub AllAccessibleUsers(ByVal iUserId As Integer)
            m_Users.Clear()
            For Each r As DataRow In clsSQLConnection.Fill("SELECT iId, chName FROM Users WHERE iId = @p0 OR iManagerId = @p0 ORDER BY iId", iUserId).Rows
                m_Users.Add(New clsUserInfo With {.iId = CInt(r("iId")), .chName = r("chName").ToString})
            Next
        End Sub

        ''' <summary>Channels, record servers and cards; inactive cards only when bInActive is True.</summary>
        Public Function AllChannels(ByVal bInActive As Boolean) As DataSet
            Dim sActive As String = IIf(bInActive, "", " WHERE ca.Active = 1")
            Dim ds As New DataSet
            ds.Tables.Add(clsSQLConnection.Fill("SELECT ca.RecordServerId AS rsid, ca.CardNum AS chcardnum, c.ChannelNum AS chchannelnum, c.name AS chname, c.ChannelId AS chid FROM OfflineChannel c INNER JOIN OfflineCard ca ON c.CardId = ca.CardId" & sActive))
            ds.Tables.Add(clsSQLConnection.Fill("SELECT ServerId AS rsid, ServerName AS servername FROM OfflineRecordServers"))
            ds.Tables.Add(clsSQLConnection.Fill("SELECT ca.CardNum, ca.RecordServerId FROM OfflineCard ca" & sActive))
            Return ds
        End Function
    End Class

End Namespace
