Imports MitaVo.ucRecordUsagesList
Imports NorvivexCoDataBaseManagement.ClsCallInformation
Imports NorvivexSecurityManager
Imports NorvivexCoDataBaseManagement
Imports Norvivex4MediaPlayer
Imports Norvivex4SFileProperties
Imports Norvivex4SClientArchive.ClsClientArchive
Imports Norvivex3SettingManagement
Imports NorvivexSecurityManager.SecurityCartable
Imports Norvivex4CartableManagement
Imports System.Data.SqlClient
Imports NorvivexSecurityManager.CartableInfo


Partial Public Class ucRecordUsagesList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The usage log joined to the call's tables under the aliases that sColumnNames uses.
    ''' </summary>
    Private Const sUsageFrom As String = " FROM PlayedLog p inner join OfflineCallInfo i on p.CallId = i.CallId inner join OfflinePath on i.LocationID = OfflinePath.CallId inner join OfflineChannel c on i.ChannelId = c.ChannelId inner join OfflineRecordServers rs on i.RecordServerID = rs.ServerId inner join OfflineCard ca on i.CardId = ca.CardId "

    ''' <summary>
    ''' Takes over the host's connection and signed-in user and the two filters, then builds the queries.
    ''' </summary>
    Public Sub Init(ByVal sConnectionString As String, ByVal iUserId As Integer, ByVal sPassword As String, ByVal sCallInfo As String, ByVal sPlayed As String)
        clsSQLConnection.sConnectionString = sConnectionString
        connection = New SqlConnection(sConnectionString)
        m_sServer = connection.DataSource
        m_uc = New clsSecurityManager
        If Not m_uc.Login(iUserId, sPassword) Then Throw New UnauthorizedAccessException("Wrong user or password")
        m_sCallInfoQuery = sCallInfo
        m_sPlayedQuery = sPlayed
        da = New SqlDataAdapter
        cmd = New SqlCommand
        tbCartable = New DataTable
        m_temDB = New DataTable
        sMarkedCallId = New ArrayList
        sDelimiter = New String() {"|"}
        InitQuery()
        da.SelectCommand = New SqlCommand(m_sCartableQuery, connection)
        da.Fill(tbCartable)
    End Sub

    ''' <summary>
    ''' The conditions every usage query shares: the accessible users, the allowed types and the two filters.
    ''' </summary>
    Private Function PrimitiveWhere(ByVal sCallInfo As String, ByVal sPlayed As String) As String
        Dim sWhere As String = " WHERE (" & chUser & ")"
        If chAction.Length > 0 Then sWhere &= " And (" & chAction & ")"
        If sCallInfo.Length > 0 Then sWhere &= " And (" & sCallInfo & ")"
        If sPlayed.Length > 0 Then sWhere &= " And (" & sPlayed & ")"
        Return sWhere
    End Function

    ''' <summary>
    ''' One page of usage rows in UsageLog's column order: m_iCount rows after the first m_iStart in m_sOrder's order.
    ''' </summary>
    Private Function PrimitiveSelectQuery(ByVal sCallInfo As String, ByVal sPlayed As String) As String
        Dim sQuery As String = "SELECT TOP " & m_iCount.ToString & " i.CallId, p.iId AS IID, p.iCPId AS ICPID, p.chSystemUserName AS CHSYSTEMUSERNAME, p.chUserName AS CHUSERNAME, p.iUserId AS IUSERID, p.chIP AS CHIP, p.chDateP AS CHDATEP, p.chDateG AS CHDATEG, p.chTime AS CHTIME, p.bProfPlay AS BPROFPLAY, p.iProjectCd AS IPROJECTCD, p.iType AS ITYPE, p.chCommet AS CHCOMMET, p.chComment AS CHCOMMENT, " & _
            "i.[PlayLock] AS LOCK, i.[Played] AS PLAYED, i.[PhoneBookName] AS PHONEBOOKNAME, rs.[ServerName] AS SERVERNAME, ca.[CardNum] AS CARDID, c.[ChannelNum] AS CHANNELID, c.[name] AS CHANNELNAME, [CallerID] AS CID, [CallerIDType] AS CIDTYPE, [CallType] AS CALLTYPE, [CallNumbers] AS HWCALL, [Duration] AS DURATION, [CallCenterSubscriber] AS SUBSCRIBERS, [RingCount] AS RINGCOUNT, [StartSaveMode] AS STARTSAVEMODE, [EndSaveMode] AS ENDSAVEMODE, " & _
            "[OfflineTone] AS SWCALL, [OfflineCid] AS SWCID, [StartSaveDataGregorian] AS GREGORIANSAVEDATE, [StartSaveDatePersian] AS PERSIANSAVEDATE, [StartSaveTime] AS SAVETIME, Cast([WeekDay] as nvarchar(10)) AS DAYOFWEEK, [Comment] AS COMMENT, [Mdc] AS MDC, [PRICallerId] AS PRICALLERID, [PRISubscriber] AS PRISUBSCRIBER, i.[CartablID] AS CARTABLID, i.[FaxID] AS FAXID, i.[PalsNumber] AS PALSNUMBER, [PhoneBookID] AS PHONEBOOKID, i.[SecurityCartablId] AS SECURITYCARTABLID, " & _
            sColumnNames(DgvColumn.Path) & " AS path" & sUsageFrom & PrimitiveWhere(sCallInfo, sPlayed)
        If m_iStart > 0 Then
            sQuery &= " And p.iId NOT IN (SELECT TOP " & m_iStart.ToString & " p.iId" & sUsageFrom & PrimitiveWhere(sCallInfo, sPlayed) & m_sOrder & ")"
        End If
        Return sQuery
    End Function

    ''' <summary>
    ''' The summed duration, in seconds, of the calls behind the listed usage rows.
    ''' </summary>
    Private Function PrimitiveSumQuery(ByVal sCallInfo As String, ByVal sPlayed As String) As String
        Return "SELECT SUM(i.[Duration])" & sUsageFrom & PrimitiveWhere(sCallInfo, sPlayed)
    End Function

    Private Function PrimitiveCountQuery(ByVal sCallInfo As String, ByVal sPlayed As String) As String
        Return "SELECT COUNT(*)" & sUsageFrom & PrimitiveWhere(sCallInfo, sPlayed)
    End Function

    ''' <summary>
    ''' One row per distinct call; its row count is the record count.
    ''' </summary>
    Private Function PrimitiveCountRecord(ByVal sCallInfo As String, ByVal sPlayed As String) As String
        Return "SELECT i.CallId" & sUsageFrom & PrimitiveWhere(sCallInfo, sPlayed) & " Group By i.CallId"
    End Function

    ''' <summary>
    ''' One count per action type and editor flag.
    ''' </summary>
    Private Function PrimitiveReportQuery(ByVal sCallInfo As String, ByVal sPlayed As String) As String
        Return "SELECT p.iType,p.bProfPlay,Count(*) as m " & sUsageFrom & PrimitiveWhere(sCallInfo, sPlayed) & " Group By p.iType,p.bProfPlay"
    End Function

    ''' <summary>
    ''' The cartables (ID, CartableName, CartableColor): all of them, or only the user's.
    ''' </summary>
    Private Function CartableQuery(ByVal bAllCartables As Boolean) As String
        If bAllCartables Then Return "SELECT ID, CartableName, CartableColor FROM Cartables"
        Return "SELECT ID, CartableName, CartableColor FROM Cartables WHERE ID IN (SELECT CartableId FROM UserCartables WHERE iUserId = " & m_uc.m_UserInfo.iId.ToString & ")"
    End Function

    ''' <summary>
    ''' Rebuilds the filter strings and every query string for the current operator. chUser and
    ''' chAction are built before the query builders run.
    ''' </summary>
    Public Function InitQuery() As Boolean
        Dim oUsers As New clsUsers
        ' The loop below reads oUsers.m_Users after this call, keyed on the operator's own id.
        oUsers.AllAccessibleUsers(m_uc.m_UserInfo.iId)
        ' chUser is cleared here too, so users of an earlier operator never carry over.
        chUser = ""
        For i As Integer = 0 To oUsers.m_Users.Count - 1

            ' Each accessible user adds one equality test, joined by " Or ". Starting from an
            ' empty chUser, ids 3 and 7 give " p.iUserId  = 3 Or  p.iUserId  = 7". With no users
            ' the loop adds nothing.
            If chUser.Length > 0 Then chUser &= " Or "
            chUser &= " p.iUserId  = " & oUsers.m_Users(i).iId.ToString
        Next

        ' chAction is cleared here, so exclusions never carry over from an earlier call. If all
        ' three access flags are True it stays empty and no record type is excluded.
        chAction = ""
        ' Each missing permission excludes one group of record types: W covers Prepare, D covers
        ' the message, fax and audio conference types, and P covers monitoring, voice record and
        ' conference.
        If m_uc.m_UserInfo.bAccessToWRecordsList = False Then
            ' Enum members joined with & become their numeric values, so the filter compares
            ' p.iType to numbers.
            chAction &= " p.iType <> " & clsMediaTypes.MediaTypes.Prepare
        End If
        If m_uc.m_UserInfo.bAccessToDRecordsList = False Then
            ' Groups are joined with " And ", so a record must pass every exclusion. Lacking W and
            ' P access gives " p.iType <> Prepare And  p.iType <> Monitoring And p.iType <>
            ' VoiceRecord And p.iType <> Conference", each type written as its number.
            If chAction.Length > 0 Then chAction &= " And "
            chAction &= " p.iType <> " & clsMediaTypes.MediaTypes.CallMessage & " And p.iType <> " & clsMediaTypes.MediaTypes.SendMessage & " And p.iType <> " & _
            clsMediaTypes.MediaTypes.FaxMessage & " And p.iType <> " & clsMediaTypes.MediaTypes.AudioConference
        End If
        If m_uc.m_UserInfo.bAccessToPRecordsList = False Then
            If chAction.Length > 0 Then chAction &= " And "
            chAction &= " p.iType <> " & clsMediaTypes.MediaTypes.Monitoring & " And p.iType <> " & clsMediaTypes.MediaTypes.VoiceRecord & " And p.iType <> " & clsMediaTypes.MediaTypes.Conference
        End If

        ' A call-info or played filter of two characters or fewer is passed as an empty string.
        ' The same choice is repeated for every builder below, so all queries get the same
        ' filters.
        m_sFillQuery = PrimitiveSelectQuery(IIf(m_sCallInfoQuery.Length > 2, m_sCallInfoQuery, ""), IIf(m_sPlayedQuery.Length > 2, m_sPlayedQuery, ""))
        m_sSumQuery = PrimitiveSumQuery(IIf(m_sCallInfoQuery.Length > 2, m_sCallInfoQuery, ""), IIf(m_sPlayedQuery.Length > 2, m_sPlayedQuery, ""))
        ' This is the only query here that does not take the call-info and played filters.
        m_sCartableQuery = CartableQuery(True)
        m_sCountQuery = PrimitiveCountQuery(IIf(m_sCallInfoQuery.Length > 2, m_sCallInfoQuery, ""), IIf(m_sPlayedQuery.Length > 2, m_sPlayedQuery, ""))
        m_sCountRecord = PrimitiveCountRecord(IIf(m_sCallInfoQuery.Length > 2, m_sCallInfoQuery, ""), IIf(m_sPlayedQuery.Length > 2, m_sPlayedQuery, ""))
        m_sReportQuery = PrimitiveReportQuery(IIf(m_sCallInfoQuery.Length > 2, m_sCallInfoQuery, ""), IIf(m_sPlayedQuery.Length > 2, m_sPlayedQuery, ""))


    End Function

    ''' <summary>
    ''' Shows the search form, one for the list and kept with its criteria between searches; when a
    ''' search was made (OK), the list is rebuilt on the new conditions from its first page.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            If m_Search Is Nothing OrElse m_Search.IsDisposed Then
                m_Search = New frmSearch
            End If
            If m_Search.ShowDialog(Me.FindForm) = DialogResult.OK Then
                m_iStart = 0
                InitQuery()
                RefreshData()
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "btnSearch_Click")
        End Try
    End Sub
End Class
