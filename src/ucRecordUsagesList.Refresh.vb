' Loads a page of usage-log records into the grid on a background worker and sets the captions for
' the user's language. RefreshData and RefreshFilter build or extend the shared query strings
' (m_sFillQuery, m_sSumQuery, m_sCountQuery, and the two queries derived from the count query),
' hide the grid and start bw. bw_RunWorkerCompleted then merges the table tb into the data set,
' hides and renames columns, updates the paging buttons and title, and restores the earlier
' selection. Paging uses the window m_iStart and m_iCount against the total nCount. ChangeUI and
' GridChangeUI switch captions by bIsFarsi, and the load handler hides commands the user has no
' rights to.
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.SqlClient
Imports NorvivexSecurityManager.clsManageUsers
Imports NorvivexCoDataBaseManagement
Imports NorvivexCoDataBaseManagement.Module1
Partial Public Class ucRecordUsagesList
    Inherits UserControl

    ''' <summary>
    ''' Sets every toolbar button caption from bIsFarsi, with Farsi text in one branch and English
    ''' in the other. It only touches button text, so it can run again whenever the language setting
    ''' changes.
    ''' </summary>
    Private Sub ChangeUI()
        If bIsFarsi Then
            Me.btnConstantRefresh.Text = "بازیابی"
            Me.btnUp.Text = "جدیدتر"
            Me.btnDown.Text = "قدیمیتر"
            Me.btnFirst.Text = "جدیدترین"
            Me.btnLast.Text = "قدیمیترین"

            Me.btnCommentSave.Text = "ذخیره"

            Me.btnAddToCartable.Text = "اضافه کردن به کارتابلها"
            Me.btnAddToPhonbook.Text = "اضافه کردن به دفتر تلفن"
            Me.btnArchive.Text = "آرشیو"
            Me.btnDelete.Text = "حذف"
            Me.btnDeleteAll.Text = "حذف همه"
            Me.btnFilter.Text = "...فیلتر بر اساس"
            Me.btnGPlay.Text = "پخش حرفه ای"
            Me.btnLock.Text = "قفل"
            Me.btnPrintPriview.Text = "صفحه چاپ"
            Me.btnPropertise.Text = "اطلاعات فایل"
            Me.btnRefresh.Text = "بروزرسانی"
            Me.btnSendTo.Text = "فرستادن به"
            Me.btnUnLock.Text = "آزادسازی"
            Me.btnView.Text = "مشاهده"
            Me.btnWPlay.Text = "پخش"
            Me.btnView.Text = "مشاهده"
        Else
            Me.btnView.Text = "View"
            Me.btnConstantRefresh.Text = "Refresh"
            Me.btnUp.Text = "Up"
            Me.btnDown.Text = "Down"
            Me.btnFirst.Text = "First"
            Me.btnLast.Text = "Last"
            Me.btnCommentSave.Text = "Save"
            Me.btnAddToCartable.Text = "Add to carable(s)"
            Me.btnAddToPhonbook.Text = "Add to phonebook"
            Me.btnArchive.Text = "Archive"
            Me.btnDelete.Text = "Delete"
            Me.btnDeleteAll.Text = "Delete all"
            Me.btnFilter.Text = "Filter by..."
            Me.btnGPlay.Text = "Play with GoldWave"
            Me.btnLock.Text = "Lock"
            Me.btnPrintPriview.Text = "Print Priview"
            Me.btnPropertise.Text = "Properties"
            Me.btnRefresh.Text = "Refresh"
            Me.btnSendTo.Text = "Send to..."
            Me.btnUnLock.Text = "UnLock"
            Me.btnView.Text = "View"
            Me.btnWPlay.Text = "Play"

        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after bw finishes, so it can safely touch controls. It reads the
    ''' results the worker left in shared fields: tb, nCount, nCountRecord and oTime.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        Dim i As Integer
        Dim j As Integer
        ' A non-null worker result skips the whole grid update and only empties the cartable list.
        ' The cartable block further down can then rebuild that list from tbCartable.
        If Not e.Result Is Nothing Then
            lvCartabls.Items.Clear()
        Else
            If timerOnline.Tag IsNot Nothing Then
                ' A Tag of "2" ends the handler after clearing the marker and hiding picUpdate.
                ' The grid, the labels and the later re-enable of timerOnline are all left
                ' untouched on this path.
                If timerOnline.Tag = "2" Then
                    timerOnline.Tag = Nothing
                    picUpdate.Visible = False
                    Exit Sub
                End If
            End If
            lblSumTime.Text = oTime
            lblCount.Text = nCountRecord.ToString & " Record(s)"
            dgv.Cursor = Cursors.WaitCursor
            Try


                ' Selected call IDs (column 0) are captured from the rows still shown, before the
                ' merge replaces them, so they can be reselected at the end. With 10 or more rows
                ' selected, the list is left as it was and nothing new is captured.
                If dgv.SelectedRows.Count < 10 Then
                    sMarkedCallId.Clear()
                    For i = 0 To dgv.SelectedRows.Count - 1
                        sMarkedCallId.Add(dgv.SelectedRows(i).Cells(0).Value.ToString)
                    Next
                End If
            Catch ex As Exception

            End Try

            Try
                ' Clearing before the merge makes the grid show only this page. Merging onto the
                ' old rows would add to them or overwrite them by key instead of replacing them.
                NorvivexCoDataSet.UsageLog.Clear()

                NorvivexCoDataSet.UsageLog.Merge(tb)

            Catch ex As Exception

            End Try

            ' Columns are addressed by fixed position, so this block depends on the column order
            ' of the UsageLog table. Columns listed through DgvColumn are made sortable by
            ' clicking their header, and ActionType is forced visible.
            dgv.Cursor = Cursors.Default
            dgv.Columns(10).Visible = False
            dgv.Columns(13).Visible = False
            dgv.Columns(14).Visible = False
            dgv.Columns(38).Visible = False
            dgv.Columns(11).Visible = False
            dgv.Columns(12).Visible = False
            dgv.Columns(5).Visible = False
            dgv.Columns(2).Visible = False
            dgv.Columns(1).Visible = False
            dgv.Columns(16).Visible = False
            dgv.Columns(0).Visible = False
            dgv.Columns(DgvColumn.CallType).SortMode = DataGridViewColumnSortMode.Automatic
            dgv.Columns(41).Visible = False
            dgv.Columns(DgvColumn.CIDType).SortMode = DataGridViewColumnSortMode.Automatic
            dgv.Columns(DgvColumn.DayOfweek).SortMode = DataGridViewColumnSortMode.Automatic
            dgv.Columns(DgvColumn.Duration).SortMode = DataGridViewColumnSortMode.Automatic
            dgv.Columns(DgvColumn.EndSaveMode).SortMode = DataGridViewColumnSortMode.Automatic

            dgv.Columns(DgvColumn.StartSaveMode).SortMode = DataGridViewColumnSortMode.Automatic

            dgv.Columns(42).Visible = False
            dgv.Columns(15).Visible = False
            dgv.Columns(DgvColumn.ActionType).Visible = True
            dgv.Columns(44).Visible = False
            dgv.Columns(46).Visible = False
            dgv.Columns(40).Visible = False
            dgv.Columns(45).Visible = False

            ' GridChangeUI sets the headers and the menu captions, and it must run after the merge
            ' so that all columns exist.
            GridChangeUI()
            picStatus.Image = My.Resources.Ok
            ' The status icon reflects the load result: Errored when tb is Nothing, Warning when
            ' it has no rows, and Ok otherwise.
            If tb Is Nothing Then
                picStatus.Image = My.Resources.Errored
            ElseIf tb.Rows.Count = 0 Then
                picStatus.Image = My.Resources.Warning
            Else
                picStatus.Image = My.Resources.Ok
            End If
            lblSumTime.Text = oTime
            lblSumTime.Visible = True
            lblCount.Visible = True
            picStatus.Visible = True
            picWait.Visible = False

            lblSumTime.Visible = True
            ' The title shows the 1-based range of this page. For example, m_iStart=20, 50 rows
            ' and nCount=1234 give "[21-70] From 1234 Record(s)" in Farsi mode and "[21 - 70] From
            ' 1234 Record(s) " in English.
            If bIsFarsi = True Then

                Dim tmpProvider As New Globalization.CultureInfo("fa-IR")

                Dim sStartRow, sLastRow, sCount As String
                sStartRow = (m_iStart + 1).ToString
                sLastRow = (dgv.Rows.Count + m_iStart).ToString

                sCount = nCount.ToString
                ' Each ASCII digit 0 to 9 is swapped for the native digit of the fa-IR culture.
                ' Because a digit is never replaced by another ASCII digit, a later pass cannot
                ' undo an earlier one.
                For j = 0 To 9
                    sStartRow = sStartRow.Replace(j.ToString, tmpProvider.NumberFormat.NativeDigits(j))
                    sLastRow = sLastRow.Replace(j.ToString, tmpProvider.NumberFormat.NativeDigits(j))
                    sCount = sCount.Replace(j.ToString, tmpProvider.NumberFormat.NativeDigits(j))
                Next


                Me.Text = "[" & sStartRow & "-" & sLastRow & "] " & "From" & " " & sCount & " Record(s)"


                RaiseEvent FormTextChanged(Me.Text)

            Else
                Me.Text = "[" & (m_iStart + 1).ToString & " - " & (dgv.Rows.Count + m_iStart).ToString & "] " & "From" & " " & nCount.ToString & " Record(s) "
                RaiseEvent FormTextChanged(Me.Text)
            End If
            ' On the first page (m_iStart = 0) there is nothing newer, so First and Up are
            ' disabled.
            If m_iStart = 0 Then
                Me.btnFirst.Enabled = False
                Me.btnUp.Enabled = False
            Else
                Me.btnFirst.Enabled = True
                Me.btnUp.Enabled = True
            End If
            ' Older records exist while the page end is below the total. For example, m_iStart=0,
            ' m_iCount=50 and nCount=120 give 50 < 120, so Down and Last stay enabled; with
            ' m_iStart=100 they are disabled because 150 is not below 120.
            If m_iStart + m_iCount < nCount Then
                Me.btnLast.Enabled = True
                Me.btnDown.Enabled = True
            Else
                Me.btnDown.Enabled = False
                Me.btnLast.Enabled = False
            End If
            If m_iStart = 0 Then
                Me.timerOnline.Enabled = True
            End If
        End If

        Try
            ' The cartable list is filled only when its panel is shown and the list is empty. A
            ' list the user has already checked is kept, so CheckQuery sees their choices.
            If Me.spldgv.Panel1Collapsed = False Then
                If lvCartabls.Items.Count = 0 Then
                    lvCartabls.Items.Clear()
                    Dim sCartableName As String = ""
                    Dim sColor As Color = Color.Black
                    For i = 0 To tbCartable.Rows.Count - 1
                        ' The name goes through m_sc.GetUTF8, and the color comes from the
                        ' CartableColor value. A failure here is swallowed per row, so one bad row
                        ' does not stop the remaining rows from being listed.
                        Try
                            sCartableName = m_sc.GetUTF8(tbCartable.Rows(i).Item("CartableName"))
                            sColor = Color.Black
                            sColor = clsSecurityCartabls.GetColor(tbCartable.Rows(i).Item("CartableColor"))
                        Catch ex As Exception

                        End Try
                        Dim lvi As New ListViewItem
                        lvi.Text = sCartableName
                        lvi.ForeColor = sColor
                        ' The cartable ID in Tag is what CheckQuery puts into its filter. Every
                        ' new item starts checked, which means all cartables are included by
                        ' default.
                        lvi.Tag = tbCartable.Rows(i).Item("ID")
                        lvi.Checked = True
                        Me.lvCartabls.Items.Add(lvi)
                    Next
                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "bw_RunWorkerCompleted 2")
        End Try


        ' This runs on both paths. It clears the online marker, hides the update picture, restarts
        ' the timer that RefreshData stopped, and shows the grid again.
        timerOnline.Tag = Nothing
        picUpdate.Visible = False
        If timerOnline.Enabled = False Then
            timerOnline.Enabled = True
        End If
        dgv.Visible = True
        Try

            Try
                ' For each remembered call ID, the first row with the same column 0 value is
                ' selected. IDs that are not on the new page are simply skipped.
                For i = 0 To sMarkedCallId.Count - 1
                    For j = 0 To dgv.Rows.Count - 1
                        If dgv.Rows(j).Cells(0).Value.ToString = sMarkedCallId(i).ToString Then
                            dgv.Rows(j).Selected = True
                            Exit For
                        End If
                    Next
                Next
            Catch ex As Exception

            End Try


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' m_bOnline is copied from bAlarmingNewRecord, and the captions are refreshed. Column settings
    ''' are applied only when the grid has more than five columns, which means the data columns
    ''' already exist.
    ''' </summary>
    Private Sub ApplySetting()
        m_bOnline = bAlarmingNewRecord
        Me.ChangeUI()
        Try
            If dgv.Columns.Count > 5 Then
                ApplyColumnSetting()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' True when the cartable panel (Panel1) is visible, which is also the condition CheckQuery
    ''' uses to add cartable filters.
    ''' </summary>
    Private ReadOnly Property IsOnlyCartable() As Boolean
        Get
            Return Me.spldgv.Panel1Collapsed = False
        End Get

    End Property
    ''' <summary>
    ''' Collapsing the cartable panel first makes IsOnlyCartable False, so the rights block below
    ''' runs on load. Each missing right hides and disables the matching commands.
    ''' </summary>
    Private Sub frmRecords_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtCount.Text = m_iCount.ToString

        Try
            Me.txtCount.Text = m_iCount.ToString
            Me.ApplySetting()

            Me.spldgv.Panel1Collapsed = True

            If Not Me.IsOnlyCartable Then
                If Not m_uc.m_UserInfo.bAccessToPRecordsList Then
                    Me.btnViewFax.Visible = False

                    Me.btnViewFax.Enabled = False
                End If
                If Not m_uc.m_UserInfo.bAccessToDRecordsList Then
                    Me.btnUnLock.Visible = False
                    Me.btnLock.Visible = False
                    Me.btnDelete.Visible = False
                    Me.btnDeleteAll.Visible = False

                    Me.btnUnLock.Enabled = False
                    Me.btnLock.Enabled = False
                    Me.btnDelete.Enabled = False
                    Me.btnDeleteAll.Enabled = False
                End If
                If Not m_uc.m_UserInfo.bAccessToWPhoneBook Then
                    Me.btnAddToPhonbook.Visible = False
                    Me.btnAddToPhonbook.Enabled = False
                End If
                ' The same bAccessToPRecordsList right that controls fax viewing also controls
                ' play, send, find-target and archive.
                If Not m_uc.m_UserInfo.bAccessToPRecordsList Then
                    Me.btnWPlay.Visible = False
                    Me.btnGPlay.Visible = False
                    Me.btnSendTo.Visible = False
                    Me.btnFindTarget.Visible = False
                    Me.btnArchive.Visible = False

                    Me.btnWPlay.Enabled = False
                    Me.btnGPlay.Enabled = False
                    Me.btnSendTo.Enabled = False
                    Me.btnFindTarget.Enabled = False
                    Me.btnArchive.Enabled = False

                End If
                ' Without bAccessToWRecordsList the comment stays visible but read-only, and it
                ' cannot be saved.
                If Not m_uc.m_UserInfo.bAccessToWRecordsList Then
                    Me.btnCommentSave.Enabled = False
                    Me.txtComment.ReadOnly = True


                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "Load Recordlist")
        End Try

    End Sub
    ''' <summary>
    ''' Narrows the queries to the checked cartables, and only when the cartable panel is shown and
    ''' has items. It must run after InitQuery, because it appends to the query text that InitQuery
    ''' has just built.
    ''' </summary>
    Private Sub CheckQuery()
        Try
            If Me.spldgv.Panel1Collapsed = False Then
                If lvCartabls.Items.Count > 0 Then
                    Dim sCartableQuery As String = ""
                    For i = 0 To lvCartabls.Items.Count - 1
                        If lvCartabls.Items(i).Checked Then
                            If sCartableQuery.Length > 0 Then
                                sCartableQuery &= " Or "
                            End If
                            ' Both the checked ID and the Securitycartablid value are wrapped in
                            ' pipes, so only whole IDs match. For example, ID 3 matches a value of
                            ' "1|3|7" (because '|1|3|7|' contains '|3|') but does not match "13".
                            ' Several checked cartables are joined with Or.
                            sCartableQuery &= "( CHARINDEX('|" & lvCartabls.Items(i).Tag.ToString & "|' ,'|' + Cast (Securitycartablid  as nvarchar(100)) + '|',0) > 0 )  "
                        End If
                    Next
                    ' If no cartable is checked, nothing is appended and every cartable is
                    ' included. The appended text starts with " And ", so the query it extends
                    ' must already have a WHERE clause.
                    If sCartableQuery.Length > 0 Then
                        Me.m_sFillQuery &= " And (" & sCartableQuery & ")"
                        Me.m_sSumQuery &= " And (" & sCartableQuery & ")"
                        Me.m_sCountQuery &= " And (" & sCartableQuery & ")"
                        ' Both derived queries come from the count query. The whole text is
                        ' upper-cased before "COUNT(*)" is replaced, which makes the match
                        ' independent of case. The record query becomes a list of CallIds grouped
                        ' per call, and the report query counts per iType and bProfPlay.
                        m_sCountRecord = m_sCountQuery.ToUpper.Replace("COUNT(*)", "i.CallId") & " Group By i.CallId"
                        m_sReportQuery = m_sCountQuery.ToUpper.Replace("COUNT(*)", "p.iType,p.bProfPlay,Count(*) as m ") & " Group By p.iType,p.bProfPlay"
                    End If
                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "CheckQuery")
        End Try

    End Sub
    ''' <summary>
    ''' Starts a full reload of the current page unless a load is already running, in which case the
    ''' call does nothing. The matching UI restore happens in bw_RunWorkerCompleted.
    ''' </summary>
    Public Sub RefreshData()
        Try
            If bw.IsBusy = False Then
                If bIsFarsi Then
                    Me.Text = "...بازیابی"
                    Me.picWait.Text = "...بازیابی"
                Else
                    Me.Text = "Loading..."
                    Me.picWait.Text = "Loading..."
                End If
                Me.lblSumTime.Visible = False
                Me.lblCount.Visible = False
                Me.picStatus.Visible = False
                Me.lblStatus.Visible = False
                Me.picWait.Visible = True

                Try
                    ' The page size changes only when txtCount holds a positive integer. Text such
                    ' as "abc" or "0" keeps the previous m_iCount.
                    Dim iCount As Integer = m_iCount
                    If Integer.TryParse(txtCount.Text, iCount) Then
                        If iCount > 0 Then
                            m_iCount = iCount
                        End If
                    End If
                Catch ex As Exception
                    AddTextLog(ex.Message, "RefreshData")
                End Try
                ' The queries are rebuilt for the current page and page size.
                InitQuery()
                CheckQuery()


                ' The grid is hidden and timerOnline is stopped while the worker runs. The
                ' completion handler reverses both, and startTime marks the start of the load.
                dgv.Visible = False
                startTime = Now
                timerOnline.Enabled = False
                Try
                    sMarkedCallId.Clear()
                Catch ex As Exception

                End Try
                ' The marked IDs are cleared first, so any reselection comes only from rows that
                ' are selected when the load completes.
                bw.RunWorkerAsync()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Returns False without changing anything if a load is still running, if no cell is selected,
    ''' or if building the filter throws.
    ''' </summary>
    Public Function RefreshFilter() As Boolean
        ' The filter is appended to whatever the queries already hold, because InitQuery is not
        ' called here. Filtering several times therefore narrows the results step by step until
        ' RefreshData rebuilds the queries.
        If bw.IsBusy = False Then
            Dim sFilter As String = ""

            Try
                Dim i As Integer
                ' Each selected cell adds an equality test on the column name that sColumnNames
                ' maps to its index. Several cells are combined with And, so all of them must
                ' match.
                For i = 0 To dgv.SelectedCells.Count - 1

                    If sFilter.Length > 0 Then
                        sFilter &= " And "
                    End If
                    ' Cells in the Action and ActionType columns filter on the value of column 12 in
                    ' the same row, under the column name mapped for them. Every other cell filters
                    ' on its own value. Quotes are doubled so a value cannot end the SQL literal.
                    If dgv.SelectedCells(i).ColumnIndex = DgvColumn.Action OrElse dgv.SelectedCells.Item(i).ColumnIndex = DgvColumn.ActionType Then
                        sFilter &= sColumnNames(dgv.SelectedCells(i).ColumnIndex) & "='" & dgv.Rows(dgv.SelectedCells(i).RowIndex).Cells(12).Value.ToString.Replace("'", "''") & "' "

                    Else
                        sFilter &= sColumnNames(dgv.SelectedCells(i).ColumnIndex) & "='" & dgv.SelectedCells(i).Value.ToString.Replace("'", "''") & "' "
                    End If
                Next

            Catch ex As Exception
                AddTextLog(ex.Message, "Refresh Filter")

                Return False
            End Try
            If sFilter.Length = 0 Then Return False

            ' Each query gets " WHERE " if the word WHERE does not appear anywhere in its text (in
            ' any case), and " And " if it does.
            Me.m_sFillQuery = Me.m_sFillQuery + IIf(Me.m_sFillQuery.ToUpper.Contains("WHERE") = True, " And ", " WHERE ") + "(" + sFilter + ")"
            Me.m_sSumQuery = Me.m_sSumQuery + IIf(Me.m_sSumQuery.ToUpper.Contains("WHERE") = True, " And ", " WHERE ") + "(" + sFilter + ")"
            Me.m_sCountQuery = Me.m_sCountQuery + IIf(Me.m_sCountQuery.ToUpper.Contains("WHERE") = True, " And ", " WHERE ") + "(" + sFilter + ")"
            m_sCountRecord = m_sCountQuery.ToUpper.Replace("COUNT(*)", "i.CallId") & " Group By i.CallId"
            m_sReportQuery = m_sCountQuery.ToUpper.Replace("COUNT(*)", "p.iType,p.bProfPlay,Count(*) as m ") & " Group By p.iType,p.bProfPlay"

            If bIsFarsi Then
                Me.Text = "...جستجو"
                Me.picWait.Text = "...جستجو"
            Else
                Me.Text = "Filtering..."

                Me.picWait.Text = "Filtering..."
            End If
            Me.lblSumTime.Visible = False
            Me.picStatus.Visible = False
            Me.lblStatus.Visible = False
            Me.picWait.Visible = True

            Try
                ' The text is converted to Integer implicitly. Non-numeric text throws, the
                ' exception is logged, and the earlier m_iCount is kept; zero or negative values
                ' are ignored.
                Dim iCount As Integer = Me.txtCount.Text
                If iCount > 0 Then
                    Me.m_iCount = iCount
                End If
            Catch ex As Exception
                AddTextLog(ex.Message, "Refresh Filter2")
            End Try
            dgv.Visible = False

            startTime = Now
            timerOnline.Enabled = False
            bw.RunWorkerAsync()

            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Turns a total number of seconds into "hh:mm:ss". For example, 3725 gives sec 5, 62 minutes,
    ''' min 2 and hour 1, so the result is "01:02:05". At exactly 24 hours the result is "24:00:00".
    ''' </summary>
    Private Function GetFormattedTime(ByVal iSum As ULong) As String
        Try
            Dim sResult As String = ""
            Dim hour As Integer = 0
            Dim min As Integer = 0
            Dim sec As Integer = 0
            sec = Decimal.Remainder(iSum, 60)
            hour = iSum \ 60
            min = hour Mod 60
            hour = hour \ 60
            ' Totals above 24 hours add a day count. For example, 90061 seconds gives hour 25, min
            ' 1 and sec 1; TimeSpan(25,1,1) has Days 1 and Hours 1, so the result is "1 Day(s) and
            ' 01:01:01".
            If hour > 24 Then
                Dim t As New TimeSpan(hour, min, sec)

                Return t.Days.ToString & " Day(s) and " & t.Hours.ToString("00") & ":" & min.ToString("00") & ":" & sec.ToString("00")

            Else
                sResult = hour.ToString("00") & ":" & min.ToString("00") & ":" & sec.ToString("00")

            End If

            Return sResult
        Catch ex As Exception
            AddTextLog(ex.Message, "GetFormattedTime")
            Return "Error"
        End Try


    End Function
    ''' <summary>
    ''' Sets the column headers by language and then copies them into the matching tsmi menu items,
    ''' so the menu always reads the same as the grid. Column 48 ends with an empty header in both
    ''' languages.
    ''' </summary>
    Private Sub GridChangeUI()
        Try
            If bIsFarsi Then
                dgv.Columns(24).HeaderText = "نوع تماس"

                dgv.Columns(19).HeaderText = "شماره کارت"
                dgv.Columns(20).HeaderText = "شماره کانال"
                dgv.Columns(50).HeaderText = "نام کارتابل"
                dgv.Columns(21).HeaderText = "نام کانال"
                dgv.Columns(22).HeaderText = "شماره مبداء"

                dgv.Columns(23).HeaderText = "نوع شماره مبداء"
                dgv.Columns(38).HeaderText = "توضیحات"
                dgv.Columns(37).HeaderText = "روز هفته"
                dgv.Columns(26).HeaderText = "مدت مکالمه"
                dgv.Columns(30).HeaderText = "نوع پایان ضبط"
                dgv.Columns(33).HeaderText = "تاریخ میلادی"
                dgv.Columns(25).HeaderText = "شماره "

                dgv.Columns(43).HeaderText = "شماره پالس"
                dgv.Columns(36).HeaderText = "مسیر ضبط"
                dgv.Columns(34).HeaderText = "تاریخ شمسی"
                dgv.Columns(17).HeaderText = "نام"
                dgv.Columns(28).HeaderText = "زمان زنگ"
                dgv.Columns(47).HeaderText = "ردیف"
                dgv.Columns(35).HeaderText = "زمان ضبط"
                dgv.Columns(18).HeaderText = "نام سرور"
                dgv.Columns(29).HeaderText = "نوع شروع ضبط"
                dgv.Columns(27).HeaderText = "داخلی"
                dgv.Columns(31).HeaderText = "شماره نرم افزاری"
                dgv.Columns(32).HeaderText = "شماره مبداء نرم افزاری"
                dgv.Columns(3).HeaderText = "نام سیستم"
                dgv.Columns(4).HeaderText = "نام کاربری"
                dgv.Columns(6).HeaderText = "IP"

                dgv.Columns(7).HeaderText = "تاریخ شمسی"
                dgv.Columns(8).HeaderText = "تاریخ میلادی"
                dgv.Columns(9).HeaderText = "زمان"
                dgv.Columns(14).HeaderText = "توضیحات"
                dgv.Columns(49).HeaderText = "نوع استفاده"

                dgv.Columns(48).HeaderText = ""

            Else
                dgv.Columns(48).HeaderText = "Action Type"

                dgv.Columns(24).HeaderText = "CallType"

                dgv.Columns(19).HeaderText = "Card Num"
                dgv.Columns(20).HeaderText = "Channel Num"
                dgv.Columns(50).HeaderText = "Cartable Name"
                dgv.Columns(21).HeaderText = "Channel Name"
                dgv.Columns(22).HeaderText = "Cid"

                dgv.Columns(23).HeaderText = "Cid Type"
                dgv.Columns(38).HeaderText = "Comment"
                dgv.Columns(37).HeaderText = "WeekDay"
                dgv.Columns(26).HeaderText = "Duration"
                dgv.Columns(30).HeaderText = "End Save Mode"
                dgv.Columns(33).HeaderText = "Gregorian SaveDate"
                dgv.Columns(25).HeaderText = "HWCall"

                dgv.Columns(43).HeaderText = "Pals Number"
                dgv.Columns(36).HeaderText = "Save path"
                dgv.Columns(34).HeaderText = "Persian Save Date"
                dgv.Columns(17).HeaderText = "PhoneBook Name"
                dgv.Columns(28).HeaderText = "Ring Count"
                dgv.Columns(47).HeaderText = "Row"
                dgv.Columns(35).HeaderText = "Save Time"
                dgv.Columns(18).HeaderText = "Server Name"
                dgv.Columns(29).HeaderText = "Start Save Type"
                dgv.Columns(27).HeaderText = "Subscriber"
                dgv.Columns(31).HeaderText = "SWCall"
                dgv.Columns(32).HeaderText = "SWCid"
                dgv.Columns(3).HeaderText = "System Name"
                dgv.Columns(4).HeaderText = "User Name"
                dgv.Columns(6).HeaderText = "IP"

                dgv.Columns(7).HeaderText = "Persian Date"
                dgv.Columns(8).HeaderText = "Gregurian Date"
                dgv.Columns(9).HeaderText = "Time"
                dgv.Columns(14).HeaderText = "Comment"
                dgv.Columns(49).HeaderText = "Action Type"

                dgv.Columns(48).HeaderText = ""
            End If

            Me.tsmiCallType.Text = dgv.Columns(24).HeaderText
            Me.tsmiCardID.Text = dgv.Columns(19).HeaderText

            Me.tsmiCartableName.Text = dgv.Columns(50).HeaderText
            Me.tsmiChannelID.Text = dgv.Columns(20).HeaderText
            Me.tsmiChannelName.Text = dgv.Columns(21).HeaderText

            Me.tsmiCidType.Text = dgv.Columns(23).HeaderText
            Me.tsmiComment.Text = dgv.Columns(38).HeaderText
            Me.tsmiDuration.Text = dgv.Columns(26).HeaderText
            Me.tsmiEndSaveMode.Text = dgv.Columns(30).HeaderText
            Me.tsmiGregorianSaveDate.Text = dgv.Columns(33).HeaderText
            Me.tsmiHWCall.Text = dgv.Columns(25).HeaderText
            Me.tsmiHWCid.Text = dgv.Columns(22).HeaderText
            Me.tsmiPalseNumber.Text = dgv.Columns(43).HeaderText
            Me.tsmiPath.Text = dgv.Columns(36).HeaderText
            Me.tsmiPersianSaveDate.Text = dgv.Columns(34).HeaderText
            Me.tsmiPhoneBookName.Text = dgv.Columns(17).HeaderText
            Me.tsmiRingCount.Text = dgv.Columns(28).HeaderText
            Me.tsmiRow.Text = dgv.Columns(47).HeaderText
            Me.tsmiSaveTime.Text = dgv.Columns(35).HeaderText
            Me.tsmiServerName.Text = dgv.Columns(18).HeaderText

            Me.tsmiStartSaveMode.Text = dgv.Columns(29).HeaderText

            Me.tsmiSubscriber.Text = dgv.Columns(27).HeaderText
            Me.tsmiSWCall.Text = dgv.Columns(31).HeaderText
            Me.tsmiSWCid.Text = dgv.Columns(32).HeaderText

            Me.tsmiWeekDay.Text = dgv.Columns(37).HeaderText


            Me.tsmiDateG.Text = dgv.Columns(8).HeaderText
            Me.tsmiDateP.Text = dgv.Columns(7).HeaderText
            Me.tsmiIP.Text = dgv.Columns(6).HeaderText

            Me.tsmiSystemUserName.Text = dgv.Columns(3).HeaderText
            Me.tsmiTime.Text = dgv.Columns(9).HeaderText
            Me.tsmiUsageComment.Text = dgv.Columns(14).HeaderText
            Me.tsmiUserName.Text = dgv.Columns(4).HeaderText

            ' These widths are set before ApplyColumnSetting runs, so any saved column settings
            ' applied there come after them.
            dgv.Columns(23).Width = 120
            dgv.Columns(32).Width = 140

            dgv.Columns(29).Width = 120
            dgv.Columns(31).Width = 120


            ApplyColumnSetting()
        Catch ex As Exception

        End Try
        ' The display order is set in its own Try block, so it still runs when the header block
        ' fails. It moves columns 47, 48, 49 and 50 to the first four display positions.
        Try
            dgv.Columns(47).DisplayIndex = 0
            dgv.Columns(48).DisplayIndex = 1
            dgv.Columns(49).DisplayIndex = 2
            dgv.Columns(50).DisplayIndex = 3

        Catch ex As Exception

        End Try

    End Sub
End Class
