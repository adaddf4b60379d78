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
Imports NorvivexSecurityManager.CartableInfo


Partial Public Class ucRecordUsagesList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds the filter strings and every query string for the current operator. chUser and
    ''' chAction are built before the query builders run.
    ''' </summary>
    Public Function InitQuery() As Boolean
        Dim oUsers As New clsUsers
        ' The loop below reads oUsers.m_Users after this call, keyed on the operator's own id.
        oUsers.AllAccessibleUsers(m_uc.m_UserInfo.iId)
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
End Class
