' Lists recorded calls in a grid and loads them on the background worker bw, so the control stays
' responsive during a query. On load, ApplySetting runs, buttons are hidden and disabled according
' to the user's access flags, and then RefreshData runs. RefreshData resets the count, fill and
' sum queries from clsMitaVo after InitQuery, lets CheckQuery narrow them to the checked
' cartables, and starts the worker. RefreshFilter instead adds conditions from the selected cells
' to the queries already in place. The remaining helpers turn the stored codes, dates, times and
' durations into display text, colours and images, and GetCartableName resolves pipe-separated
' cartable ids through tbCartable.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Threading.Thread

Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO

Imports NorvivexSecurityManager
Imports Norvivex3SettingManagement
Imports Norvivex4SCallCenterInfo
Imports Norvivex4SClientArchive
Imports NorvivexCoDataBaseManagement
Imports NorvivexClinetLogMgr
Imports System.Drawing.Imaging
Partial Public Class ucRecordsList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Creates the helpers, the data adapter, the command, the cartable table and the marked-call
    ''' list before Load or RefreshData touches them. sDelimiter is set to a single "|" separator.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        m_sql = New NorvivexSecurityManager.clsSQLConnection()
        m_DBlogger = New clsPlayedLog()
        m_db = New clsOfflineCallInfo()
        m_sc = New clsSecurityCartabls()
        da = New SqlDataAdapter()
        cmd = New SqlCommand()
        tbCartable = New DataTable()
        sMarkedCallId = New ArrayList()
        sDelimiter = New String() {"|"}
    End Sub

    ''' <summary>
    ''' The access checks run only when IsOnlyCartable is False; in cartable-only mode every button
    ''' keeps its designer state. RefreshData sits outside the Try, so the grid still loads when
    ''' applying settings or the access rules throws.
    ''' </summary>
    Private Sub frmRecords_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Shows the current page size before anything in the Try can fail.
        txtCount.Text = m_iCount.ToString
        Try
            txtCount.Text = m_iCount.ToString
            ApplySetting()
            If IsOnlyCartable = False Then
                If m_uc.m_UserInfo.bAccessToPRecordsList = False Then
                    btnViewFax.Visible = False
                    btnViewFax.Enabled = False
                End If
                If m_uc.m_UserInfo.bAccessToDRecordsList = False Then
                    btnUnLock.Visible = False
                    btnLock.Visible = False
                    btnDelete.Visible = False
                    btnDeleteAll.Visible = False
                    btnUnLock.Enabled = False
                    btnLock.Enabled = False
                    btnDelete.Enabled = False
                    btnDeleteAll.Enabled = False
                End If
                If m_uc.m_UserInfo.bAccessToWPhoneBook = False Then
                    btnAddToPhonbook.Visible = False
                    btnAddToPhonbook.Enabled = False
                End If
                If m_uc.m_UserInfo.bAccessToPRecordsList = False Then
                    btnWPlay.Visible = False
                    btnGPlay.Visible = False

                    btnSendTo.Visible = False
                    btnFindTarget.Visible = False
                    btnArchive.Visible = False

                    btnWPlay.Enabled = False
                    btnGPlay.Enabled = False
                    btnSendTo.Enabled = False
                    btnFindTarget.Enabled = False
                    btnArchive.Enabled = False
                End If
                ' Without write access, a comment can be read but not saved.
                If m_uc.m_UserInfo.bAccessToWRecordsList = False Then
                    btnCommentSave.Enabled = False
                    txtComment.ReadOnly = True

                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "Load Recordlist")
        End Try
        RefreshData()
    End Sub


    ''' <summary>
    ''' Adds a condition only when the cartable panel is shown and at least one cartable is checked.
    ''' Otherwise the queries reset by RefreshData pass through unchanged.
    ''' </summary>
    Private Sub CheckQuery()
        Try
            If spldgv.Panel1Collapsed = False Then
                If lvCartabls.Items.Count > 0 Then

                    Dim sCartables As String = ""
                    For i As Integer = 0 To lvCartabls.Items.Count - 1
                        If lvCartabls.Items(i).Checked = True Then
                            If sCartables.Length > 0 Then
                                sCartables &= " Or "
                            End If
                            ' Each checked tag becomes a CHARINDEX test with pipes on both sides.
                            ' For tag 5, a column value of 15 gives '|15|', which does not contain
                            ' '|5|', while a value of 3|5 gives '|3|5|', which does. Apostrophes
                            ' in the tag are doubled so they stay inside the SQL literal.
                            sCartables &= "( CHARINDEX('|" + lvCartabls.Items(i).Tag.ToString.Replace("'", "''") + "|' ,'|' + Cast (Securitycartablid  as nvarchar(100)) + '|',0) > 0 )  "
                        End If
                    Next

                    If sCartables.Length > 0 Then
                        ' The same condition goes into the fill, sum and count queries, so the
                        ' totals describe the same rows that are listed. The fill query is built
                        ' again with it, so that the calls of the earlier pages (its NOT IN list)
                        ' are taken from the same calls.
                        m_sFillQuery = SelectQuery(IIf(m_sQuery.Length < 2, "", "(" & m_sQuery & ") And ") & "(" & sCartables & ")")
                        ' " And " is appended without a check, so the sum and count queries must
                        ' already end in a WHERE condition.
                        m_sSumQuery &= " And (" & sCartables & ")"
                        m_sCountQuery &= " And (" & sCartables & ")"
                    End If
                End If
            End If

        Catch ex As Exception
            AddTextLog(ex.Message, "CheckQuery")
        End Try

    End Sub

    ''' <summary>
    ''' While the worker is busy the call does nothing, so the request is dropped rather than
    ''' queued.
    ''' </summary>
    Public Sub RefreshData()

        If bw.IsBusy <> True Then
            If bIsFarsi Then
                Me.Text = "...بازیابی"
                picWait.Text = "...بازیابی"
            Else
                Me.Text = "Loading..."
                picWait.Text = "Loading..."
            End If

            lblSumTime.Visible = False
            picStatus.Visible = False
            lblStatus.Visible = False
            picWait.Visible = True

            Try
                Dim iCount As Integer = m_iCount
                ' Text that is not a number, or a count of zero or less, leaves
                ' clsMitaVo.m_iCount unchanged.
                If Integer.TryParse(txtCount.Text, iCount) Then
                    If iCount > 0 Then
                        clsMitaVo.m_iCount = iCount
                    End If
                End If
            Catch ex As Exception
                AddTextLog(ex.Message, "RefreshData")
            End Try
            ' The base queries are rebuilt for the current page and page size.
            InitQuery()
            ' Each refresh restarts from the base queries in clsMitaVo, so conditions added
            ' earlier by CheckQuery or RefreshFilter do not pile up. CheckQuery must run after
            ' this reset.
            m_sCountQuery = clsMitaVo.m_sCountQuery
            m_sFillQuery = clsMitaVo.m_sFillQuery
            m_sSumQuery = clsMitaVo.m_sSumQuery

            CheckQuery()

            ' The grid is hidden and the online timer stopped until the worker finishes. startTime
            ' records when this load began.
            dgv.Visible = False
            startTime = Now
            timerOnline.Enabled = False
            Try

                ' Marked call ids belong to the rows about to be replaced, so they are cleared
                ' before the new load.
                sMarkedCallId.Clear()
            Catch ex As Exception

            End Try
            bw.RunWorkerAsync()
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when a worker run was started. It returns False when the worker is busy
    ''' (the implicit Boolean default), when building the condition fails, or when no cell is
    ''' selected.
    ''' </summary>
    Public Function RefreshFilter() As Boolean
        If bw.IsBusy <> True Then

            Dim sFilter As String = ""
            Try
                For i As Integer = 0 To dgv.SelectedCells.Count - 1
                    If sFilter.Length > 0 Then
                        sFilter &= " Or "
                    End If
                    ' The grid has three leading columns that sColumnNames does not cover, so grid
                    ' column 5 maps to sColumnNames(2). A cell in the first three columns gives a
                    ' negative index, and that exception, or a cell whose value is Nothing, ends
                    ' in the catch and returns False. Several selected cells are joined with Or.
                    sFilter &= sColumnNames(dgv.SelectedCells.Item(i).ColumnIndex - 3) & "='" & dgv.SelectedCells.Item(i).Value.ToString.Replace("'", "''") & "' "
                Next
            Catch ex As Exception
                AddTextLog(ex.Message, "Refresh Filter")
                Return False

            End Try
            ' With no cell selected there is no condition, and the queries stay as they are.
            If sFilter.Length = 0 Then Return False
            ' The condition is added to the current queries, not to fresh ones, so each further
            ' filter narrows the result by And until RefreshData resets it. The test looks for
            ' WHERE anywhere in the query text, case-insensitively.
            m_sFillQuery &= IIf(m_sFillQuery.ToUpper.Contains("WHERE"), " And ", " WHERE ") & "(" & sFilter & ")"
            m_sSumQuery &= IIf(m_sSumQuery.ToUpper.Contains("WHERE"), " And ", " WHERE ") & "(" & sFilter & ")"
            m_sCountQuery &= IIf(m_sCountQuery.ToUpper.Contains("WHERE"), " And ", " WHERE ") & "(" & sFilter & ")"

            If bIsFarsi Then
                Me.Text = "...جستجو"
                picWait.Text = "...جستجو"
            Else
                Me.Text = "Filtering..."
                picWait.Text = "Filtering..."
            End If
            lblSumTime.Visible = False
            picStatus.Visible = False
            lblStatus.Visible = False
            picWait.Visible = True

            Try
                ' CInt throws on non-numeric text; the error is logged and the page size stays
                ' unchanged.
                Dim iCount As Integer = CInt(txtCount.Text)
                If iCount > 0 Then
                    clsMitaVo.m_iCount = iCount
                End If
            Catch ex As Exception
                AddTextLog(ex.Message, "Refresh Filter2")

            End Try
            dgv.Visible = False
            startTime = Now
            timerOnline.Enabled = False
            bw.RunWorkerAsync()
            Return True
        End If

    End Function


    Dim m_temDB As DataTable = New DataTable

    ''' <summary>
    ''' Takes a number of seconds. For example, 90061 gives 1 second, 1501 total minutes, 1 minute
    ''' and 25 hours. Above 24 hours a TimeSpan splits off whole days, giving "1 Day(s) and
    ''' 01:01:01", while 3661 gives "01:01:01". Exactly 24 hours stays "24:00:00". A sum too large
    ''' for CInt ends in "Error".
    ''' </summary>
    Private Function GetFormattedTime(ByVal iSum As ULong) As String
        Try
            Dim ihours As Integer = 0
            Dim iMinutes As Integer = 0
            Dim iseconds As Integer = 0
            iseconds = System.Convert.ToInt32(iSum Mod 60)
            ihours = CInt(iSum \ 60)
            iMinutes = ihours Mod 60
            ihours = ihours \ 60


            If ihours > 24 Then
                Dim iTotalsum As New TimeSpan(ihours, iMinutes, iseconds)
                Return iTotalsum.Days.ToString & " Day(s) and " & iTotalsum.Hours.ToString("00") & ":" & iMinutes.ToString("00") & ":" & iseconds.ToString("00")
            Else
                Return ihours.ToString("00") & ":" & iMinutes.ToString("00") & ":" & iseconds.ToString("00")
            End If
        Catch ex As Exception

            AddTextLog(ex.Message, "GetFormattedTime")
            Return "Error"
        End Try

    End Function

    ''' <summary>
    ''' Column headers are set by fixed grid positions, in Persian when bIsFarsi is set and in
    ''' English otherwise. Any exception is swallowed, and it skips every later step, including
    ''' ApplyColumnSetting.
    ''' </summary>
    Private Sub GridChangeUI()
        Try
            If bIsFarsi = True Then
                dgv.Columns(13).HeaderText = "نوع تماس"
                dgv.Columns(8).HeaderText = "شماره کارت"
                dgv.Columns(9).HeaderText = "شماره کانال"
                dgv.Columns(2).HeaderText = "نام کارتابل"
                dgv.Columns(10).HeaderText = "نام کانال"
                dgv.Columns(11).HeaderText = "شماره مبداء"
                dgv.Columns(12).HeaderText = "نوع شماره مبداء"
                dgv.Columns(27).HeaderText = "توضیحات"
                dgv.Columns(26).HeaderText = "روز هفته"
                dgv.Columns(15).HeaderText = "مدت مکالمه"
                dgv.Columns(19).HeaderText = "نوع پایان ضبط"
                dgv.Columns(22).HeaderText = "تاریخ میلادی"
                dgv.Columns(14).HeaderText = "شماره "
                dgv.Columns(33).HeaderText = "شماره پالس"
                dgv.Columns(25).HeaderText = "مسیر ضبط"
                dgv.Columns(23).HeaderText = "تاریخ شمسی"
                dgv.Columns(6).HeaderText = "نام"
                dgv.Columns(0).HeaderText = "استفاده"
                dgv.Columns(17).HeaderText = "زمان زنگ"
                dgv.Columns(1).HeaderText = "ردیف"
                dgv.Columns(24).HeaderText = "زمان ضبط"
                dgv.Columns(7).HeaderText = "نام سرور"
                dgv.Columns(18).HeaderText = "نوع شروع ضبط"
                dgv.Columns(16).HeaderText = "داخلی"
                dgv.Columns(20).HeaderText = "شماره نرم افزاری"
                dgv.Columns(21).HeaderText = "شماره مبداء نرم افزاری"

            Else
                dgv.Columns(13).HeaderText = "CallType"
                dgv.Columns(8).HeaderText = "Card Num"
                dgv.Columns(9).HeaderText = "Channel Num"
                dgv.Columns(2).HeaderText = "Cartable Name"
                dgv.Columns(10).HeaderText = "Channel Name"
                dgv.Columns(11).HeaderText = "Cid"
                dgv.Columns(12).HeaderText = "Cid Type"
                dgv.Columns(27).HeaderText = "Comment"
                dgv.Columns(26).HeaderText = "WeekDay"

                dgv.Columns(15).HeaderText = "Duration"
                dgv.Columns(19).HeaderText = "End Save Mode"
                dgv.Columns(22).HeaderText = "Gregorian SaveDate"
                dgv.Columns(14).HeaderText = "HWCall"
                dgv.Columns(33).HeaderText = "Pals Number"
                dgv.Columns(25).HeaderText = "Save path"
                dgv.Columns(23).HeaderText = "Persian Save Date"
                dgv.Columns(6).HeaderText = "PhoneBook Name"
                dgv.Columns(0).HeaderText = "Used"
                dgv.Columns(17).HeaderText = "Ring Count"
                dgv.Columns(1).HeaderText = "Row"
                dgv.Columns(24).HeaderText = "Save Time"
                dgv.Columns(7).HeaderText = "Server Name"
                dgv.Columns(18).HeaderText = "Start Save Type"

                dgv.Columns(16).HeaderText = "Subscriber"

                dgv.Columns(20).HeaderText = "SWCall"
                dgv.Columns(21).HeaderText = "SWCid"

            End If


            ' The context-menu items copy the header texts just set, so the menu always matches
            ' the grid's language.
            tsmiCallType.Text = dgv.Columns(13).HeaderText
            tsmiCardID.Text = dgv.Columns(8).HeaderText
            tsmiCartableName.Text = dgv.Columns(2).HeaderText
            tsmiChannelID.Text = dgv.Columns(9).HeaderText

            tsmiChannelName.Text = dgv.Columns(10).HeaderText
            tsmiCidType.Text = dgv.Columns(12).HeaderText
            tsmiComment.Text = dgv.Columns(27).HeaderText
            tsmiDuration.Text = dgv.Columns(15).HeaderText
            tsmiEndSaveMode.Text = dgv.Columns(19).HeaderText
            tsmiGregorianSaveDate.Text = dgv.Columns(22).HeaderText
            tsmiHWCall.Text = dgv.Columns(14).HeaderText
            tsmiHWCid.Text = dgv.Columns(11).HeaderText
            tsmiPalseNumber.Text = dgv.Columns(33).HeaderText
            tsmiPath.Text = dgv.Columns(25).HeaderText
            tsmiPersianSaveDate.Text = dgv.Columns(23).HeaderText
            tsmiPhoneBookName.Text = dgv.Columns(6).HeaderText
            tsmiRingCount.Text = dgv.Columns(17).HeaderText
            tsmiRow.Text = dgv.Columns(1).HeaderText
            tsmiSaveTime.Text = dgv.Columns(24).HeaderText
            tsmiServerName.Text = dgv.Columns(7).HeaderText
            tsmiStartSaveMode.Text = dgv.Columns(18).HeaderText
            tsmiSubscriber.Text = dgv.Columns(16).HeaderText
            tsmiSWCall.Text = dgv.Columns(20).HeaderText
            tsmiSWCid.Text = dgv.Columns(21).HeaderText
            tsmiUsed.Text = dgv.Columns(0).HeaderText
            tsmiWeekDay.Text = dgv.Columns(26).HeaderText
            dgv.Columns(12).Width = 120
            dgv.Columns(21).Width = 140
            dgv.Columns(18).Width = 120
            dgv.Columns(20).Width = 120

            ' Runs last, after the default headers and widths are in place.
            ApplyColumnSetting()
        Catch ex As Exception

        End Try
    End Sub
    ' Under Mono a status strip raises its items' MouseHover only with ShowItemToolTips on (the Designer sets it).
    Private Sub picStatus_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picStatus.MouseHover
        lblStatus.Visible = True
    End Sub

    Private Sub picStatus_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picStatus.MouseLeave
        lblStatus.Visible = False
    End Sub

    ''' <summary>
    ''' Grows the font by 2 points while it is below 76, so 75 becomes 77. OnChangeFont is raised
    ''' even when the size did not change, and dgv_FontChanged passes the new font on to the cells.
    ''' </summary>
    Private Sub ZoomInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInToolStripMenuItem.Click
        Try
            If dgv.Font.Size < 76 Then
                dgv.Font = New System.Drawing.Font(dgv.Font.FontFamily, dgv.Font.Size + 2)
            End If
            RaiseEvent OnChangeFont(dgv.Font.ToString())
        Catch ex As Exception
            AddTextLog(ex.Message, "ZoomInToolStripMenuItem_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Shrinks the font by 3 points while it is above 6, so 7 becomes 4.
    ''' </summary>
    Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click
        Try
            If dgv.Font.Size > 6 Then
                dgv.Font = New System.Drawing.Font(dgv.Font.FontFamily, dgv.Font.Size - 3)
            End If
            RaiseEvent OnChangeFont(dgv.Font.ToString())
        Catch ex As Exception
            AddTextLog(ex.Message, "ZoomInToolStripMenuItem_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Under Mono the cells and headers keep their font when the grid's Font changes; they follow it here.
    ''' </summary>
    Private Sub dgv_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.FontChanged
        dgv.DefaultCellStyle.Font = dgv.Font
        dgv.ColumnHeadersDefaultCellStyle.Font = dgv.Font
    End Sub

    ''' <summary>
    ''' There is no Try, so a value that CShort cannot convert, or a bad row index, raises the
    ''' exception to the caller.
    ''' </summary>
    Private Function GetRowColor(ByVal iIndex As Integer) As Color
        ' The call type column holds the call-type code, using the same values as GetCallType.
        ' Codes other than 0, 16, 17 and 32 get white.
        Select Case CShort(dgv.Rows(iIndex).Cells(DgvColumn.CallType).Value)
            Case 0
                Return Color.PapayaWhip
            Case 16
                Return colMissedBkc
            Case 17
                Return colInComBkc
            Case 32
                Return colOutComBkc
        End Select
        Return Color.White
    End Function

    ''' <summary>
    ''' Cell 4 holds the lock flag. DBNull or 0 means unlocked, and any other value means locked.
    ''' </summary>
    Private Function GetIsLock(ByVal iIndex As Integer) As Boolean
        Dim oLock As Object = dgv.Rows(iIndex).Cells(4).Value
        If IsDBNull(oLock) OrElse oLock = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns image 0 when the status in cell 5 is missing or 0, image 1 when the status is set
    ''' but the lock is 0, and image 2 when both are set. Any failure, including in the comparisons,
    ''' gives image 1.
    ''' </summary>
    Private Function GetImage(ByVal iIndex As Integer) As Image
        Try
            Dim oStatus As Object = dgv.Rows(iIndex).Cells(5).Value
            Dim oLock As Object = dgv.Rows(iIndex).Cells(4).Value
            If oStatus Is Nothing OrElse IsDBNull(oStatus) OrElse oStatus = 0 Then
                Return ImageList1.Images(0)
            End If
            If oLock Is Nothing OrElse oLock = 0 Then
                Return ImageList1.Images(1)
            End If
            Return ImageList1.Images(2)
        Catch ex As Exception
            Return ImageList1.Images(1)
        End Try
    End Function

    ''' <summary>
    ''' Takes a time stored as HHMMSS. 93005 is padded to "093005", and the colons make it
    ''' "09:30:05". Every digit is then swapped for its fa-IR native digit whatever the language
    ''' setting. Native digits are not ASCII, so a later Replace cannot hit an earlier replacement.
    ''' Values over six digits put the colons in the wrong place.
    ''' </summary>
    Private Function GetTime(ByVal iTime As Integer) As Object
        Dim sTime As String = iTime.ToString("000000")
        sTime = sTime.Insert(2, ":")
        sTime = sTime.Insert(5, ":")
        Dim ci As New System.Globalization.CultureInfo("fa-IR")
        For i As Integer = 0 To 9
            sTime = sTime.Replace(i.ToString, ci.NumberFormat.NativeDigits(i))
        Next
        Return sTime
    End Function

    ''' <summary>
    ''' Takes a date stored as eight digits and formats it as yyyy/MM/dd, so 12345678 becomes
    ''' "1234/56/78", and then converts the digits to fa-IR native digits.
    ''' </summary>
    Private Function GetFarsiDate(ByVal iDate As Integer) As String
        Dim sDate As String = iDate.ToString("00000000")
        sDate = sDate.Insert(4, "/")
        sDate = sDate.Insert(7, "/")
        Dim ci As New System.Globalization.CultureInfo("fa-IR")
        For i As Integer = 0 To 9
            sDate = sDate.Replace(i.ToString, ci.NumberFormat.NativeDigits(i))
        Next
        Return sDate
    End Function

    ''' <summary>
    ''' Same slash layout as GetFarsiDate but keeps ASCII digits.
    ''' </summary>
    Private Function GetGregurianDate(ByVal iDate As Integer) As Object
        Dim sDate As String = iDate.ToString("00000000")
        sDate = sDate.Insert(4, "/")
        sDate = sDate.Insert(7, "/")
        Return sDate
    End Function

    ''' <summary>
    ''' Matches only single flag values, so a combined value such as 3 returns "UNKNOWN".
    ''' </summary>
    Public Function GetSaveMode(ByVal sm As Integer) As String
        Select Case sm
            Case 1
                Return "ManualSave"
            Case 2
                Return "Scheduling"
            Case 4
                Return "Signalling"
            Case 8
                Return "VOX"
            Case 16
                Return "Ring"
            Case 32
                Return "CID"
            Case 64
                Return "Time"
        End Select
        Return "UNKNOWN"
    End Function

    ''' <summary>
    ''' Takes a length in seconds. Only the Hours field of the TimeSpan is shown, so whole days drop
    ''' out: 90000 seconds gives "01:00:00". If the first attempt throws, the value is treated as
    ''' milliseconds and only minutes and seconds are returned.
    ''' </summary>
    Public Function Getduration(ByVal dd As Integer) As String
        Try
            Dim tsDuration As New TimeSpan(0, 0, dd)
            Dim sRet As String = tsDuration.Hours.ToString("00") & ":" & tsDuration.Minutes.ToString("00") & ":" & tsDuration.Seconds.ToString("00")
            If bIsFarsi Then
                Dim ci As New System.Globalization.CultureInfo("fa-IR")
                For i As Integer = 0 To 9
                    sRet = sRet.Replace(i.ToString, ci.NumberFormat.NativeDigits(i))
                Next
            End If
            Return sRet
        Catch ex As Exception
            Try
                Dim tsShort As New TimeSpan(0, 0, CInt(dd / 1000))
                Return tsShort.Minutes.ToString("00") & ":" & tsShort.Seconds.ToString("00")
            Catch ex2 As Exception
                Return "Error"
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Uses the same codes that GetRowColor colours; any other code gives an empty string.
    ''' </summary>
    Public Function GetCallType(ByVal ct As Integer) As String
        Dim sRet As String = ""
        Select Case ct
            Case 0
                sRet = "Manual/None"
            Case 16
                sRet = "MissedCall"
            Case 17
                sRet = "Incoming"
            Case 32
                sRet = "Outgoing"
            Case Else
                sRet = ""
        End Select
        Return sRet
    End Function

    ''' <summary>
    ''' Any value other than 1, 2 or 3 gives an empty string.
    ''' </summary>
    Public Function GetCallerIDType(ByVal ct As Short) As String
        Select Case ct
            Case 1
                Return "DTMF"
            Case 2
                Return "FSK"
            Case 3
                Return "Signalling"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Column 32 of the bound row holds pipe-separated cartable ids. "|3|7|" splits into "", "3",
    ''' "7", "", the empty parts are skipped, and the filter becomes " Id = 3 Or  Id = 7". The
    ''' matched names from column 1 pass through GetUTF8 and are joined with commas. col is set from
    ''' column 2 only when exactly one cartable matched; otherwise it keeps the caller's value. An
    ''' unbound row also returns "" and leaves col alone.
    ''' </summary>
    Public Function GetCartableName(ByVal iIndex As Integer, ByRef col As Color) As String
        Try
            If dgv.Rows(iIndex).DataBoundItem Is Nothing Then
                Return ""
            End If
            Dim oCartables As Object = dgv.Rows(iIndex).DataBoundItem(32)
            If IsDBNull(oCartables) OrElse oCartables Is Nothing Then
                col = Nothing
                Return ""
            End If
            Dim sNames As String = ""
            Try
                Dim sIds() As String = oCartables.ToString.Split("|"c)
                Dim sFilter As String = ""
                For i As Integer = 0 To sIds.Length - 1
                    If sIds(i).Length > 0 Then
                        If sFilter.Length > 0 Then
                            sFilter &= " Or "
                        End If
                        sFilter &= " Id = " & sIds(i)
                    End If
                Next
                If sFilter.Length > 0 Then
                    Dim rows() As DataRow = tbCartable.Select(sFilter)
                    For j As Integer = 0 To rows.Length - 1
                        If sNames.Length > 0 Then
                            sNames &= ","
                        End If
                        sNames &= m_sc.GetUTF8(rows(j)(1).ToString)
                    Next
                    If rows.Length = 1 Then
                        col = clsSecurityCartabls.GetColor(rows(0)(2).ToString)
                    End If
                End If
            Catch ex As Exception
                ' An error here returns the names gathered so far, with black as the colour.
                col = Color.Black
            End Try
            Return sNames
        Catch ex As Exception
            col = Nothing
            Return ""
        End Try
    End Function
End Class
