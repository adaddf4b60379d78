' Builds the SQL text that fills the records grid and sets the control's captions and settings.
' InitQuery produces four queries: one page of calls, the summed duration, the row count and the
' signed-in user's cartables. It stores them in fields of clsMitaVo and in m_sCartableQuery. The
' call queries share one FROM/WHERE built by CallWhere, so the page, the sum and the count always
' cover the same filtered set of calls. ApplySetting applies the language captions before it
' adjusts the grid columns.
Imports NorvivexSecurityManager
Imports System.Data.SqlClient
Imports NorvivexClientLogMgr.clsNorvivexClientLogMgr
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports NorvivexCoDataBaseManagement.NorvivexCoDataSet
Imports Norvivex4SClientArchive
Imports Norvivex4CallCenterMapper
Imports Norvivex4CartableManagement
Imports Norvivex4SCallCenterInfo
Imports NorvivexCoDataBaseManagement.clsSharedDataBaseTasks
Imports System.IO.File
Imports System.Security.Cryptography.X509Certificates


Partial Public Class ucRecordsList
    Inherits System.Windows.Forms.UserControl

#Region "members"
    Public Function InitQuery() As Boolean

        ' A filter shorter than two characters, such as an empty string or a single "x", counts as
        ' no filter. Both branches set the same four queries. Only the filter passed to the call
        ' queries differs, and the cartable query never takes a filter.
        If m_sQuery.Length < 2 Then


            clsMitaVo.m_sFillQuery = SelectQuery()
            clsMitaVo.m_sSumQuery = SumQuery()
            m_sCartableQuery = CartableQuery()
            clsMitaVo.m_sCountQuery = CountQuery()
            'end of simple query 
        Else

            clsMitaVo.m_sFillQuery = SelectQuery(m_sQuery)
            clsMitaVo.m_sSumQuery = SumQuery(m_sQuery)
            m_sCartableQuery = CartableQuery()
            clsMitaVo.m_sCountQuery = CountQuery(m_sQuery)

        End If

    End Function

    ''' <summary>
    ''' The call-info table joined to its path, channel and server under the aliases that
    ''' sColumnNames uses, deleted calls left out.
    ''' </summary>
    Private Const sCallFrom As String = " FROM [OfflineCallInfo] i inner join OfflinePath l on i.[LocationID] = l.[CallId] inner join OfflineChannel c on i.ChannelId = c.ChannelId inner join OfflineRecordServers rs on i.[RecordServerID] = rs.[ServerId] Where IsDeleted = 0 "

    ''' <summary>
    ''' Wraps the filter in parentheses after IsDeleted = 0, so an OR inside it cannot bring deleted
    ''' calls back. For example, "Duration &gt; 60 OR Played = 1" becomes "... Where IsDeleted = 0
    ''' And (Duration &gt; 60 OR Played = 1)". An empty filter returns the base clause unchanged.
    ''' </summary>
    Private Function CallWhere(ByVal sQuery As String) As String
        If sQuery.Length > 0 Then Return sCallFrom & " And (" & sQuery & ")"
        Return sCallFrom
    End Function

    ''' <summary>
    ''' One page of calls in OfflineCallInfo's column order: m_iCount calls after the first m_iStart
    ''' in m_sOrder's order, narrowed by sQuery when it is given.
    ''' </summary>
    Private Function SelectQuery(Optional ByVal sQuery As String = "") As String
        ' The path column's expression comes from sColumnNames(22), so that entry must fit the
        ' i/l/c/rs aliases declared in sCallFrom.
        Dim sSelect As String = "SELECT TOP " & m_iCount.ToString & " i.[CallId], i.[PlayLock] as lock, i.[Played] as played, i.[PhoneBookName] as PhoneBookName, rs.[ServerName] as ServerName, l.[CardNum] as CardId, l.[ChannelNum] as ChannelId, c.[name] as ChannelName, [CallerID] as cid, [CallerIDType] as CIDType, [CallType] as CallType, [CallNumbers] as HWCall, [Duration] as Duration, [CallCenterSubscriber] as Subscribers, [RingCount] as RingCount, [StartSaveMode], [EndSaveMode], [OfflineTone] as SWCall, [OfflineCid] as SWCid, " & _
            "[StartSaveDataGregorian] as GregorianSaveDate, [StartSaveDatePersian] as PersianSaveDate, [StartSaveTime] as SaveTime, " & sColumnNames(22) & " AS path, Cast([WeekDay] as nvarchar(10)) as DayOfweek, [Comment], [Mdc] as Mdc, [PRICallerId], [PRISubscriber], i.[CartablID], i.[FaxID] as FaxID, i.[PalsNumber], [PhoneBookID], i.[SecurityCartablId] as SecurityCartablId" & CallWhere(sQuery)
        ' Pages by skipping, not by offset. With m_iStart = 50 and m_iCount = 25, the subquery
        ' takes the first 50 CallIds in m_sOrder's order, and the outer TOP 25 returns calls
        ' outside that set. The subquery repeats CallWhere(sQuery), so the skipped rows come from
        ' the same filtered set. On the first page (m_iStart = 0) no subquery is added.
        If m_iStart > 0 Then
            sSelect &= " And i.CallId NOT IN (SELECT TOP " & m_iStart.ToString & " i.CallId" & CallWhere(sQuery) & m_sOrder & ")"
        End If
        Return sSelect
    End Function

    ''' <summary>
    ''' The summed duration, in seconds, of the calls.
    ''' </summary>
    Private Function SumQuery(Optional ByVal sQuery As String = "") As String
        ' SQL SUM gives NULL rather than 0 when no call matches, so readers of this result must
        ' handle a NULL.
        Return "SELECT SUM([Duration])" & CallWhere(sQuery)
    End Function

    Private Function CountQuery(Optional ByVal sQuery As String = "") As String
        ' Uses the same FROM/WHERE as SelectQuery, so the count is the total across all pages of
        ' the current filter.
        Return "SELECT COUNT(*)" & CallWhere(sQuery)
    End Function

    ''' <summary>
    ''' The signed-in user's cartables (ID, CartableName, CartableColor).
    ''' </summary>
    Private Function CartableQuery() As String
        ' Picks only cartables linked to the current user's iId through UserCartables.
        Return "SELECT ID, CartableName, CartableColor FROM Cartables WHERE ID IN (SELECT CartableId FROM UserCartables WHERE iUserId = " & m_uc.m_UserInfo.iId.ToString & ")"
    End Function

    Private Sub ChangeUI()

        ' bIsFarsi chooses Persian captions; otherwise English ones are set on the same buttons.
        If bIsFarsi Then
            btnConstantRefresh.Text = "بازیابی"
            btnUp.Text = "جدیدتر"
            btnDown.Text = "قدیمیتر"
            btnFirst.Text = "جدیدترین"
            btnLast.Text = "قدیمیترین"
            btnCommentSave.Text = "ذخیره"
            btnAddToCartable.Text = "اضافه کردن به کارتابلها"
            btnAddToPhonbook.Text = "اضافه کردن به دفتر تلفن"
            btnArchive.Text = "آرشیو"
            btnDelete.Text = "حذف"
            btnDeleteAll.Text = "حذف همه"
            btnFilter.Text = "...فیلتر بر اساس"
            btnGPlay.Text = "پخش حرفه ای"
            btnLock.Text = "قفل"
            btnPrintPriview.Text = "صفحه چاپ"
            btnPropertise.Text = "اطلاعات فایل"
            btnRefresh.Text = "بروزرسانی"
            btnSendTo.Text = "فرستادن به"
            btnUnLock.Text = "آزادسازی"
            btnView.Text = "مشاهده"
            btnWPlay.Text = "پخش"
            btnView.Text = "مشاهده"
        Else
            btnView.Text = "View"
            btnConstantRefresh.Text = "Refresh"
            btnUp.Text = "Up"
            btnDown.Text = "Down"
            btnFirst.Text = "First"
            btnLast.Text = "Last"
            btnCommentSave.Text = "Save"
            btnAddToCartable.Text = "Add to carable(s)"
            btnAddToPhonbook.Text = "Add to phonebook"
            btnArchive.Text = "Archive"
            btnDelete.Text = "Delete"
            btnDeleteAll.Text = "Delete all"
            btnFilter.Text = "Filter by..."
            btnGPlay.Text = "Play with GoldWave"
            btnLock.Text = "Lock"
            btnPrintPriview.Text = "Print Priview"
            btnPropertise.Text = "Properties"
            btnRefresh.Text = "Refresh"
            btnSendTo.Text = "Send to..."
            btnUnLock.Text = "UnLock"
            btnView.Text = "View"
            btnWPlay.Text = "Play"

        End If

    End Sub

    ''' <summary>
    ''' Copies bAlarmingNewRecord into m_bOnline and refreshes the captions. It applies column
    ''' settings only once the grid has more than five columns. Any exception from that step is
    ''' caught and ignored, so the captions set earlier stay in place.
    ''' </summary>
    Private Sub ApplySetting()
        m_bOnline = bAlarmingNewRecord
        ChangeUI()
        Try
            If dgv.Columns.Count > 5 Then
                ApplyColumnSetting()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' True while the first panel of spldgv is shown, i.e. not collapsed.
    ''' </summary>
    Private ReadOnly Property IsOnlyCartable() As Boolean
        Get
            Return Not spldgv.Panel1Collapsed
        End Get
    End Property
#End Region

End Class
