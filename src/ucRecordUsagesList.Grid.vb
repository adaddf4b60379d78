' Shows a paged list of usage-log rows in a DataGridView and keeps it current. The bw worker reads
' a total time, a row count and the rows from SQL Server off the UI thread, and its progress
' reports hand results back to the UI thread, where new rows are merged into the dataset and the
' loading timer shows elapsed time. On the first page (m_iStart = 0), timerOnline reruns the
' worker so that only rows beyond the known count nCount are fetched. CellFormatting turns stored
' codes into text, icons, colors and Persian digits through the Get helpers. The other handlers
' change columns, font, filtering, printing, reports, comments and locks, and they share tb,
' nCount and fixed dgv cell positions.
Imports System
Imports System.IO
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Windows.Forms
Imports FarsiLibrary.Win
Imports NorvivexSecurityManager
Imports System.Drawing
Imports NorvivexCoDataBaseManagement

Partial Public Class ucRecordUsagesList
    Inherits System.Windows.Forms.UserControl



    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        Try
            ' The connection is reused across runs and is opened only when it is closed, so
            ' repeated polling does not open a new one on each tick.
            If connection Is Nothing Then connection = New SqlConnection(g_strConnectionString)
            If connection.State() = ConnectionState.Closed Then
                connection.Open()
            End If
            cmd.CommandTimeout = 200
            cmd.Connection = connection
            ' A non-null argument asks only to empty m_temDB. The run ends here with a placeholder
            ' result, none of the queries below run, and tb keeps its current table.
            If Not e.Argument Is Nothing Then 'erase  data
                e.Result = New Object
                m_temDB.Clear()
                Exit Sub
            End If
            cmd.CommandText = m_sSumQuery

            Dim iUsage As ULong
            Dim obj As Object
            obj = cmd.ExecuteScalar
            ' A null, DBNull or zero total shows a fixed zero time. Otherwise the scalar is
            ' converted to ULong and formatted by GetFormattedTime.
            If (IsDBNull(obj) OrElse obj Is Nothing OrElse obj = 0) Then
                oTime = "00:00:00 '"
            Else
                iUsage = obj
                oTime = GetFormattedTime(iUsage)
            End If
            cmd.CommandText = m_sCountQuery
            obj = cmd.ExecuteScalar
            ' This is the online path, taken only while polling on the first page. The count
            ' query's scalar is compared with nCount, the count the UI already knows.
            If timerOnline.Enabled AndAlso m_iStart = 0 Then
                Dim iCount As Long = obj
                Try
                    ' New rows exist only when the count has grown. Otherwise Tag is set to "2"
                    ' and Exit Sub ends the whole run, which skips the record count and the full
                    ' reload below.
                    If iCount > nCount AndAlso iCount > 0 Then
                        connection = m_sql.SimpleConnectToDB(connection)
                        cmd.CommandTimeout = 200
                        cmd.CommandText = m_sFillQuery & m_sOrder
                        ' Swaps the TOP clause of the ordered fill query, in any case, so only the
                        ' newest rows are fetched. For example, m_iCount = 100, nCount = 250 and
                        ' iCount = 253 gives "Select Top 3". If the query does not contain that
                        ' text, it runs unchanged.
                        cmd.CommandText = Replace(cmd.CommandText, "SELECT TOP " & m_iCount.ToString, "Select Top " & (iCount - nCount).ToString, Compare:=CompareMethod.Text)
                        cmd.Connection = connection
                        da.SelectCommand = cmd
                        ' m_temDB is cleared before the fill, so the merge in bw_ProgressChanged
                        ' sees only this poll's rows.
                        m_temDB.Clear()
                        da.Fill(m_temDB)
                        ' The new total goes out as the progress value. bw_ProgressChanged treats
                        ' any nonzero value as the signal to merge m_temDB and store the value as
                        ' nCount, so nCount is updated on the UI thread and not here.
                        bw.ReportProgress(iCount)
                    Else
                        timerOnline.Tag = "2"
                        Exit Sub
                    End If
                Catch ex As Exception
                    AddTextLog(ex.Message, "bw_DoWork inner")
                End Try

            Else
                ' Outside the online path the count is only stored, so the next poll compares
                ' against it.
                nCount = obj
            End If

            ' Only the number of rows returned by m_sCountRecord is used. A failure leaves
            ' nCountRecord unchanged and is ignored.
            cmd.CommandText = m_sCountRecord
            Try

                da.SelectCommand = cmd
                Dim tbRecord As New DataTable
                da.Fill(tbRecord)
                nCountRecord = tbRecord.Rows.Count
            Catch ex As Exception
            End Try
            ' Progress 0 tells the UI thread that the first data is ready, which starts
            ' timerLoading.
            bw.ReportProgress(0)
        Catch ex As Exception
            AddTextLog(ex.Message, "bw_DoWork in outer")

        End Try
        ' This block runs even after an outer failure, and also after an online poll that found
        ' rows. Any run not cut short above therefore reloads the full ordered page.
        Try
            connection = m_sql.SimpleConnectToDB(connection)
            cmd.CommandTimeout = 200
            cmd.CommandText = m_sFillQuery & m_sOrder
            cmd.Connection = connection
            da.SelectCommand = cmd
            Dim tbNew As New DataTable
            da.Fill(tbNew)

            ' The key on iId lets btnCommentSave_Click find a row with Rows.Find.
            tbNew.PrimaryKey = New DataColumn() {tbNew.Columns("iId")}
            ' The filled table replaces tb in one step, so the UI thread never reads it empty or
            ' half filled.
            tb = tbNew
        Catch ex As Exception
            ' On failure tb becomes Nothing, which makes dgv_CellFormatting skip all of its
            ' formatting.
            tb = Nothing
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub bw_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bw.ProgressChanged
        Try
            ' Zero marks the end of the initial counting. Nonzero values are row counts sent by
            ' the online path.
            If e.ProgressPercentage = 0 Then
                Dim stopTime As DateTime = DateAndTime.Now
                Dim span As TimeSpan = stopTime - startTime
                If bIsFarsi Then
                    ' In Farsi the elapsed time comes before the label text; in English it comes
                    ' after.
                    picWait.Text = GetFormattedTime(span.TotalSeconds) & "آماده سازی اولیه در "
                Else
                    picWait.Text = "First Data in " & GetFormattedTime(span.TotalSeconds)
                End If
                timerLoading.Enabled = True
            Else
                ' This locks on tb, the same object dgv_SelectionChanged locks, while the new rows
                ' merge and nCount advances. Clearing Tag marks a poll that found rows, as opposed
                ' to "2".
                SyncLock tb
                    timerOnline.Tag = Nothing
                    Me.NorvivexCoDataSet.UsageLog.Merge(m_temDB)
                    nCount = e.ProgressPercentage
                End SyncLock
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "bw_ProgressChanged")
        End Try
    End Sub
    Private Sub picStatus_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles picStatus.MouseHover
        lblStatus.Visible = True
    End Sub
    Private Sub picStatus_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles picStatus.MouseLeave
        lblStatus.Visible = False
    End Sub
    Private Sub ZoomInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInToolStripMenuItem.Click
        Try
            ' Zoom in adds 2 points only while the size is below 76: from 75 it reaches 77 and
            ' then stops. The event is raised even when the size does not change.
            If dgv.Font.Size < 76 Then
                dgv.Font = New Font(dgv.Font.FontFamily, dgv.Font.Size + 2)
            End If
            RaiseEvent OnChangeFont(dgv.Font.ToString)
        Catch ex As Exception
            AddTextLog(ex.Message, "ZoomInToolStripMenuItem_Click")
        End Try
    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click
        Try
            ' Zoom out takes away 3 points only while the size is above 6: from 8 it goes to 5 and
            ' stops there.
            If dgv.Font.Size > 6 Then
                dgv.Font = New Font(dgv.Font.FontFamily, dgv.Font.Size - 3)
            End If
            RaiseEvent OnChangeFont(dgv.Font.ToString)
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

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Try
            ' The cells picked next are the filter; releasing the mouse applies it.
            dgv.SelectionMode = DataGridViewSelectionMode.CellSelect
            dgv.Cursor = Cursors.Cross
        Catch ex As Exception
            AddTextLog(ex.Message, "btnFilter_Click")
        End Try
    End Sub

    Private Sub dgv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv.MouseUp
        ' CellSelect mode doubles as the flag that btnFilter_Click started a pick, so ordinary
        ' clicks in FullRowSelect mode do nothing here. RefreshFilter runs before the mode is
        ' switched back, so it still sees the cell selection.
        If dgv.SelectionMode = DataGridViewSelectionMode.CellSelect AndAlso dgv.SelectedCells.Count > 0 Then
            RefreshFilter()
            dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgv.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the column whose header GridChangeUI copies into the clicked View item; the
    ''' item ticks itself.
    ''' </summary>
    Private Sub tsmiView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiUsed.Click, tsmiRow.Click, tsmiPhoneBookName.Click, tsmiSystemUserName.Click, tsmiUserName.Click, tsmiIP.Click, tsmiDateP.Click, tsmiDateG.Click, tsmiTime.Click, tsmiUsageComment.Click, tsmiServerName.Click, tsmiCardID.Click, tsmiChannelID.Click, tsmiChannelName.Click, tsmiHWCid.Click, tsmiCidType.Click, tsmiCallType.Click, tsmiHWCall.Click, tsmiDuration.Click, tsmiSubscriber.Click, tsmiRingCount.Click, tsmiStartSaveMode.Click, tsmiEndSaveMode.Click, tsmiSWCall.Click, tsmiSWCid.Click, tsmiGregorianSaveDate.Click, tsmiPersianSaveDate.Click, tsmiSaveTime.Click, tsmiPath.Click, tsmiWeekDay.Click, tsmiComment.Click, tsmiMDC.Click, tsmiPalseNumber.Click, tsmiCartableName.Click
        Try
            ' items and columns are parallel arrays: the clicked item's position picks the grid
            ' column, so tsmiRow at position 1 toggles column 47. Both arrays must keep the same
            ' order and length. A sender that is not in items gives index -1, and the resulting
            ' error is logged.
            Dim items() As ToolStripMenuItem = {tsmiUsed, tsmiRow, tsmiPhoneBookName, tsmiSystemUserName, tsmiUserName, tsmiIP, tsmiDateP, tsmiDateG, tsmiTime, tsmiUsageComment, tsmiServerName, tsmiCardID, tsmiChannelID, tsmiChannelName, tsmiHWCid, tsmiCidType, tsmiCallType, tsmiHWCall, tsmiDuration, tsmiSubscriber, tsmiRingCount, tsmiStartSaveMode, tsmiEndSaveMode, tsmiSWCall, tsmiSWCid, tsmiGregorianSaveDate, tsmiPersianSaveDate, tsmiSaveTime, tsmiPath, tsmiWeekDay, tsmiComment, tsmiMDC, tsmiPalseNumber, tsmiCartableName}
            Dim columns() As Integer = {48, 47, 17, 3, 4, 6, 7, 8, 9, 14, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 43, 50}
            Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            dgv.Columns(columns(Array.IndexOf(items, item))).Visible = item.Checked
        Catch ex As Exception
            AddTextLog(ex.Message, "tsmiView_Click")
        End Try
    End Sub

    ''' <summary>
    ''' On the first page, polls for new usage rows through the worker's online path.
    ''' </summary>
    Private Sub timerOnline_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerOnline.Tick
        ' A tick is skipped while the worker is busy or when a later page is shown. No argument is
        ' passed, so bw_DoWork takes its query path rather than the erase path.
        If m_iStart = 0 AndAlso bw.IsBusy = False Then
            picUpdate.Visible = True
            bw.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Shows the time spent loading until the worker ends.
    ''' </summary>
    Private Sub timerLoading_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerLoading.Tick
        ' The timer switches itself off once the worker has finished.
        If bw.IsBusy Then
            picWait.Text = IIf(bIsFarsi, "...بازیابی ", "Loading... ") & GetFormattedTime((Now - startTime).TotalSeconds)
        Else
            timerLoading.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Previews the list through clsPrint: the selected rows or all of them, as the user picks when
    ''' the two differ.
    ''' </summary>
    Private Sub btnPrintPriview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPriview.Click
        Try
            Dim printGrid As DataGridView = dgv
            ' By default the printed count is the full total nCount. Only a printed subset
            ' replaces it with its own row count.
            m_print.m_nCount = nCount
            ' The choice is offered only for a partial selection; with no rows or all rows
            ' selected, the whole grid prints. Yes prints a grid of the selected rows, No prints
            ' the whole grid, and any other result cancels.
            If dgv.SelectedRows.Count > 0 AndAlso dgv.SelectedRows.Count < dgv.Rows.Count Then
                Select Case SelOrAll.ShowDialog(Me)
                    Case DialogResult.Yes
                        printGrid = clsPrint.SelectedRowsGrid(dgv)
                        m_print.m_nCount = printGrid.Rows.Count
                    Case DialogResult.No
                    Case Else
                        Exit Sub
                End Select
            End If
            m_print.DataGridView = printGrid
            m_print.Server = m_sServer
            PrintPreviewDialog1.Document = m_print.PrintDocument
            PrintPreviewDialog1.ShowDialog(Me)
        Catch ex As Exception
            AddTextLog(ex.Message, "btnPrintPriview_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Counts the listed usage rows per action on the module's connection and shows them in frmReport.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        Try
            Dim tbReport As New DataTable
            ' m_sReportQuery runs on its own connection built from g_strConnectionString, which
            ' Fill opens and closes, apart from the worker's connection.
            Using daReport As New SqlDataAdapter(m_sReportQuery, g_strConnectionString)
                daReport.Fill(tbReport)
            End Using
            ' There is one counter per fAction entry. Each report row holds an action code, an
            ' editor flag and a count, and a code outside that range raises an error that ends the
            ' report and is logged.
            Dim counts(fAction.Length - 1) As Long
            For Each r As DataRow In tbReport.Rows
                Dim iAction As Integer = CInt(r(0))
                ' As in the grid, a play with the editor flag counts as play with the editor.
                If iAction = 0 AndAlso Not IsDBNull(r(1)) AndAlso CBool(r(1)) Then iAction = 10
                counts(iAction) += CLng(r(2))
            Next
            m_UserReport = New frmReport
            For i As Integer = 0 To counts.Length - 1
                ' Only actions with a positive count are listed, labeled in the current language.
                ' For example, rows (0, True, 4) and (0, False, 2) list entry 10 with 4 and entry
                ' 0 with 2.
                If counts(i) > 0 Then
                    m_UserReport.lvReport.Items.Add(New ListViewItem(New String() {IIf(bIsFarsi, fAction(i), gAction(i)), counts(i).ToString}))
                End If
            Next
            m_UserReport.ShowDialog(Me)
        Catch ex As Exception
            AddTextLog(ex.Message, "btnReport_Click")
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_sql = New clsSQLConnection
        ' The helper objects are created after InitializeComponent. The handlers below use m_sc
        ' and m_print without creating them, while btnCommentSave_Click recreates m_db if it is
        ' missing.
        m_DBlogger = New clsPlayedLog
        m_db = New clsOfflineCallInfo
        m_sc = New clsSecurityCartabls
        m_print = New clsPrint
    End Sub
    ''' <summary>
    ''' The call type column holds the call type code, using the same values as GetCallType. A null
    ''' code gives Aqua.
    ''' </summary>
    Private Function GetRowColor(ByVal iIndex As Integer) As System.Drawing.Color
        Dim obj As Object
        obj = dgv.Rows(iIndex).Cells(DgvColumn.CallType).Value
        If IsDBNull(obj) Then
            Return Color.Aqua
        End If

        ' Any other code gives white; for example, 17 shows colInComBkc. A value outside the Short
        ' range fails in CShort, and the caller's handler catches the error.
        Dim icolor As Short = CShort(obj)
        Select Case icolor
            Case 0
                Return Color.PapayaWhip
            Case 16
                Return colMissedBkc
            Case 17
                Return colInComBkc
            Case 32
                Return colOutComBkc
            Case Else
                Return Color.White
        End Select
    End Function
    Private Function GetIsLock(ByVal iIndex As Integer) As Boolean
        Dim obj As Object
        obj = dgv.Rows(iIndex).Cells(15).Value
        ' Column 15 holds the lock flag. DBNull or zero means unlocked and any other value means
        ' locked, which dgv_CellFormatting shows in bold.
        If IsDBNull(obj) OrElse obj = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    Private Function GetImage(ByVal iIndex As Integer) As System.Drawing.Image
        Try
            Dim iAppend As Object
            iAppend = dgv.Rows(iIndex).Cells(16).Value
            Dim iLock As Object
            iLock = dgv.Rows(iIndex).Cells(15).Value
            ' Column 16 is checked first: null, DBNull or zero gives image 0 whatever the lock
            ' state. Otherwise column 15 picks image 1 when it is zero or Nothing and image 2 when
            ' it is set, and any error falls back to image 1.
            If iAppend Is Nothing OrElse IsDBNull(iAppend) OrElse iAppend = 0 Then
                Return Me.ImageList1.Images(0)
            End If
            If iLock Is Nothing OrElse iLock = 0 Then
                Return ImageList1.Images(1)
            Else
                Return ImageList1.Images(2)
            End If
        Catch ex As Exception
            Return ImageList1.Images(1)
        End Try
    End Function

    Private Function GetTime(ByVal iTime As Integer) As Object

        ' The value is padded to six digits and given two colons, then each ASCII digit is swapped
        ' for the fa-IR native digit. For example, 70809 becomes "07:08:09" before the swap.
        Dim tm As String = iTime.ToString("000000")
        tm = tm.Insert(2, ":")
        tm = tm.Insert(5, ":")

        Dim culture As New System.Globalization.CultureInfo("fa-IR")
        For index As Integer = 0 To 9
            tm = tm.Replace(CStr(index), culture.NumberFormat.NativeDigits(index))
        Next
        Return tm
    End Function

    Private Function GetFarsiDate(ByVal iDate As Integer) As String
        ' 12345678 becomes "1234/56/78", because the second Insert counts the slash added by the
        ' first.
        Dim dt As String = iDate.ToString("00000000")
        dt = dt.Insert(4, "/")
        dt = dt.Insert(7, "/")

        Dim culture As New System.Globalization.CultureInfo("fa-IR")
        For index As Integer = 0 To 9
            dt = dt.Replace(CStr(index), culture.NumberFormat.NativeDigits(index))
        Next
        Return dt
    End Function
    Private Function GetGregurianDate(ByVal iDate As Integer) As Object
        ' Uses the same layout as GetFarsiDate but keeps ASCII digits.
        Dim dt As String = iDate.ToString("00000000")
        dt = dt.Insert(4, "/")
        dt = dt.Insert(7, "/")
        Return dt
    End Function
    Public Function GetSaveMode(ByVal sm As Integer) As String
        ' Only single codes are matched, so a combined value such as 3 gives "UNKNOWN".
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
            Case Else
                Return "UNKNOWN"
        End Select
    End Function
    Public Function Getduration(ByVal dd As Integer) As String

        Try
            ' dd is taken as seconds and shown as hh:mm:ss from the TimeSpan parts, so whole days
            ' drop out: 90061 seconds shows "01:01:01".
            Dim ts As New TimeSpan(0, 0, dd)
            Dim t As String = ts.Hours.ToString("00") & ":" & ts.Minutes.ToString("00") & ":" & ts.Seconds.ToString("00")
            If bIsFarsi Then
                Dim culture As New System.Globalization.CultureInfo("fa-IR")
                For index As Integer = 0 To 9
                    t = t.Replace(CStr(index), culture.NumberFormat.NativeDigits(index))
                Next
                Return t
            Else
                Return t
            End If
        Catch ex As Exception
            Try
                ' If the first form fails, dd is taken as milliseconds and shown as mm:ss only. A
                ' second failure returns "Error".
                Dim ts As New TimeSpan(0, 0, dd / 1000)
                Return ts.Minutes.ToString("00") & ":" & ts.Seconds.ToString("00")
            Catch ex1 As Exception
                Return "Error"
            End Try
        End Try
    End Function
    Public Function GetCallType(ByVal ct As Integer) As String
        Dim s As String = ""
        ' Uses the same codes as GetRowColor; unknown codes give an empty string.
        Select Case ct
            Case 0
                s = "Manual/None"
            Case 16
                s = "MissedCall"
            Case 17
                s = "Incoming"
            Case 32
                s = "Outgoing"
            Case Else
                s = ""
        End Select
        Return s
    End Function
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
    Public Function GetCartableName(ByVal iIndex As Integer, ByRef col As Color) As String

        Try
            ' Column 45 is read from the bound DataRowView, not from the grid cell. Unbound rows
            ' and null ids give an empty name, and a null id also clears col.
            If dgv.Rows(iIndex).DataBoundItem Is Nothing Then Return ""
            Dim id As Object
            id = dgv.Rows(iIndex).DataBoundItem(45)
            If IsDBNull(id) OrElse id Is Nothing Then
                col = Nothing
                Return ""
            End If
            Dim strName As String = ""
            Try
                ' Column 45 holds pipe-separated ids, and empty segments are skipped. For example,
                ' "|3|5|" builds " Id = 3 Or  Id = 5".
                Dim sIDs() As String = id.ToString.Split("|")
                Dim sCondition As String = ""
                For index As Integer = 0 To sIDs.Length - 1
                    If sIDs(index).Length > 0 Then
                        If sCondition.Length > 0 Then sCondition &= " Or "
                        sCondition &= " Id = " & sIDs(index)
                    End If
                Next
                If sCondition.Length > 0 Then
                    ' Names of all matched tbCartable rows are joined with commas after GetUTF8.
                    ' col takes the cartable's color only when exactly one row matches; otherwise
                    ' it keeps the caller's value. On a failure col becomes black and the names
                    ' gathered so far are returned.
                    Dim rows() As DataRow = tbCartable.Select(sCondition)
                    For j As Integer = 0 To rows.Length - 1
                        If strName.Length > 0 Then strName &= ","
                        strName &= m_sc.GetUTF8(rows(j)(1).ToString)
                    Next
                    If rows.Length = 1 Then col = clsSecurityCartabls.GetColor(rows(0)(2).ToString)
                End If
            Catch ex As Exception
                col = Color.Black
            End Try
            Return strName
        Catch ex As Exception
            col = Nothing
            Return ""
        End Try
    End Function
    Private Sub dgv_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv.CellFormatting
        Try
            ' Formatting runs only while tb is loaded and has a row at this index; otherwise the
            ' cell keeps its raw value and default style. Errors in any branch are swallowed,
            ' leaving the value as it was at that point.
            If tb IsNot Nothing AndAlso tb.Rows.Count > e.RowIndex Then
                e.CellStyle.BackColor = GetRowColor(e.RowIndex)
                ' Locked rows, as GetIsLock reports them, are bold and the others regular. The
                ' back color comes from the call type code.
                If Not GetIsLock(e.RowIndex) Then
                    e.CellStyle.Font = New Font(e.CellStyle.Font, FontStyle.Regular)
                Else
                    e.CellStyle.Font = New Font(e.CellStyle.Font, FontStyle.Bold)
                End If
                Select Case CType(e.ColumnIndex, DgvColumn)
                    Case DgvColumn.Row
                        ' Rows are numbered downward from the total across pages. With nCount = 250
                        ' and m_iStart = 100, row 0 shows 150 and row 1 shows 149.
                        e.Value = nCount - m_iStart - e.RowIndex
                    Case DgvColumn.CartableName
                        Dim col As Color = Color.Black
                        e.Value = GetCartableName(e.RowIndex, col)
                        If e.Value.ToString.Length > 0 Then
                            Try
                                ' The cartable color is applied to the text of the whole row, not
                                ' only this cell.
                                dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = col
                            Catch ex As Exception
                            End Try
                        End If
                    Case DgvColumn.Duration
                        e.Value = Getduration(CInt(e.Value))
                    Case DgvColumn.DayOfweek
                        If bIsFarsi Then
                            ' The stored value indexes the weekday name arrays directly.
                            e.Value = sFWeekDay(e.Value)
                        Else
                            e.Value = sGWeekDay(e.Value)
                        End If

                    Case DgvColumn.Action

                        ' Cell 12 holds the action code and cell 10 the editor flag. Code 0 with
                        ' the flag set maps to entry 10, the same rule btnReport_Click uses, and a
                        ' DBNull code leaves the value unchanged.
                        If Not IsDBNull(dgv.Rows(e.RowIndex).Cells(12).Value) Then
                            Dim tt As Integer = CInt(dgv.Rows(e.RowIndex).Cells(12).Value)
                            If tt = 0 Then
                                If IsDBNull(dgv.Rows(e.RowIndex).Cells(10).Value) OrElse dgv.Rows(e.RowIndex).Cells(10).Value = False Then
                                    e.Value = fAction(0)
                                Else
                                    e.Value = fAction(10)
                                End If
                            Else
                                e.Value = fAction(tt)
                            End If
                        End If
                    Case DgvColumn.ActionType

                        Try
                            ' The icon comes from ImageList3 by the same code rule. Lookup errors
                            ' leave the raw value.
                            If Not IsDBNull(dgv.Rows(e.RowIndex).Cells(12).Value) Then
                                Dim tt As Integer = CInt(dgv.Rows(e.RowIndex).Cells(12).Value)
                                If tt = 0 Then
                                    If IsDBNull(dgv.Rows(e.RowIndex).Cells(10).Value) OrElse dgv.Rows(e.RowIndex).Cells(10).Value = False Then
                                        e.Value = ImageList3.Images(0)
                                    Else
                                        e.Value = ImageList3.Images(10)
                                    End If
                                Else
                                    e.Value = ImageList3.Images(tt)
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Case DgvColumn.CallType
                        e.Value = GetCallType(CInt(e.Value))
                    Case DgvColumn.CIDType
                        e.Value = GetCallerIDType(CShort(e.Value))

                    Case DgvColumn.StartSaveMode
                        e.Value = GetSaveMode(CInt(e.Value))
                    Case DgvColumn.EndSaveMode
                        e.Value = GetSaveMode(CInt(e.Value))
                    Case DgvColumn.chDateP
                        ' chDateP already has its separators, so only its digits are swapped.
                        Dim culture As New System.Globalization.CultureInfo("fa-IR")
                        Dim str As String = e.Value.ToString
                        For index As Integer = 0 To 9
                            str = str.Replace(CStr(index), culture.NumberFormat.NativeDigits(index))
                        Next
                        e.Value = str
                    Case DgvColumn.PersianSaveDate
                        e.Value = GetFarsiDate(e.Value)
                    Case DgvColumn.GregorianSaveDate
                        e.Value = GetGregurianDate(e.Value)

                    Case DgvColumn.SaveTime
                        e.Value = GetTime(CInt(e.Value))
                    ' These columns show their stored values unchanged.
                    Case DgvColumn.HWCall

                    Case DgvColumn.Subscribers

                    Case DgvColumn.RingCount

                    Case DgvColumn.SWCall

                    Case DgvColumn.SWCid

                    Case DgvColumn.Path

                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click, btnConstantRefresh.Click
        ' Both refresh buttons run InitQuery before RefreshData.
        InitQuery()
        RefreshData()
    End Sub

    Private Sub ApplyColumnSetting()
        Try
            Dim strShow As String = strShowingElement

            ' The text of strShowingElement before the first "|" holds one character per column,
            ' with spaces removed. For example, "1 01|" gives "101", which shows columns 0 and 2
            ' and hides column 1. Other characters leave a column as it is, and a setting with no
            ' "|" is ignored.
            If strShow.Contains("|") Then
                Dim sVisibles As String() = strShow.Split("|")
                If sVisibles.Length > 1 Then
                    strShow = sVisibles(0).Replace(" ", "")
                    For index As Integer = 0 To strShow.Length - 1
                        If strShow(index) = "0" Then
                            dgv.Columns(index).Visible = False
                        ElseIf strShow(index) = "1" Then
                            dgv.Columns(index).Visible = True
                        End If

                    Next

                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "ApplyColumnSetting")
        End Try
        Try
            Dim strWidth As String = strColumnsWidth
            ' The widths are the first "|" segment split on "~". For example, "80~~120|" sets
            ' column 0 to 80 and column 2 to 120 and skips the empty entry; zero, negative and
            ' non-numeric entries are skipped too. More entries than columns raise an error that
            ' stops the loop and is logged, and the separate Try blocks keep a visibility error
            ' from blocking the widths.
            If strWidth.Contains("|") Then
                Dim sWidths As String() = strWidth.Split("|")
                If sWidths.Length > 1 Then
                    strWidth = sWidths(0).Replace(" ", "")
                    Dim sColumnWidth As String() = strWidth.Split("~")
                    Dim iWidth As Integer = 0
                    For index As Integer = 0 To sColumnWidth.Length - 1
                        If Integer.TryParse(sColumnWidth(index), iWidth) AndAlso iWidth > 0 Then
                            dgv.Columns(index).Width = iWidth
                        End If

                    Next

                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "ApplyColumnSetting")
        End Try
    End Sub

    Private Sub btnCommentSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommentSave.Click
        Try
            ' Cell 0 is the id passed to SetFiled, and cell 1 is the iId key used by Rows.Find.
            ' With nothing selected the lookup fails and the error is logged.
            Dim id As String = dgv.SelectedRows(0).Cells(0).Value.ToString
            Dim iId As Object = dgv.SelectedRows(0).Cells(1).Value
            Dim bRet As Boolean
            If m_db Is Nothing Then m_db = New clsOfflineCallInfo
            bRet = m_db.SetFiled(id, clsOfflineCallInfo.ColumnName.UserComment, txtComment.Text, True, "")
            ' The local copies change only after the database write succeeds. tb, the bound row
            ' and the dataset hold the comment at index 37, the grid shows it in cell 38 where
            ' dgv_SelectionChanged reads it back, and EndEdit commits the edit through
            ' BindingSource1.
            If Not bRet Then Exit Sub
            tb.Rows.Find(iId)(37) = txtComment.Text
            dgv.SelectedRows(0).DataBoundItem(37) = txtComment.Text
            dgv.SelectedRows(0).Cells(38).Value = txtComment.Text
            Me.NorvivexCoDataSet.UsageLog.Rows.Find(iId)(37) = txtComment.Text
            BindingSource1.EndEdit()

        Catch ex As Exception
            clsMitaVo.AddTextLog(ex.Message, "btnCommentSave_Click")
        End Try
    End Sub

    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.SelectionChanged
        Try
            SyncLock tb
                Try
                    If dgv.SelectedRows.Count = 0 Then Exit Sub
                    ' Exit Sub inside SyncLock still releases the lock. The comment box is filled
                    ' from cell 38, and DBNull or Nothing gives an empty box.
                    If tb.Rows.Count < dgv.SelectedRows(0).Index Then Exit Sub
                    Dim obj As Object = dgv.SelectedRows(0).Cells(38).Value
                    If IsDBNull(obj) OrElse obj Is Nothing Then
                        txtComment.Text = ""

                    Else

                        txtComment.Text = obj.ToString

                    End If

                Catch ex As Exception
                    AddTextLog(ex.Message, "dgv_SelectionChanged 2 ")
                End Try
            End SyncLock
        Catch ex As Exception
            AddTextLog(ex.Message, "dgv_SelectionChanged")
        End Try

    End Sub
    ''' <summary>
    ''' An empty handler keeps the grid from showing its default error dialog when a cell value
    ''' cannot be displayed or parsed.
    ''' </summary>
    Private Sub dgv_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv.DataError
    End Sub


    Private Sub LockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click
        ' Call lock action
        If Not btnLock.Enabled Then
            Exit Sub
        End If
        For index As Integer = 0 To dgv.SelectedRows.Count - 1
            Try
                Dim sID As String = dgv.SelectedRows(index).Cells(0).Value.ToString
                ' When IsOnlyCartable is set, a row is skipped unless IsAccessibaleInCartables
                ' allows enmAction.Delete on it.
                If IsOnlyCartable AndAlso Not IsAccessibaleInCartables(dgv.SelectedRows(index).Index, enmAction.Delete) Then
                    Continue For
                End If
                ' The action is logged first, and the lock is written only if logging succeeds.
                ' Rows whose write fails stay unchanged.
                If AddDBLog(sID, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.Locking, False) Then
                    If m_db.SetFiled(sID, clsOfflineCallInfo.ColumnName.IsLock, "1", False, "") Then
                        ' Both column 16 and column 15 are set to 1, so GetImage reaches its lock
                        ' branch (image 2) and GetIsLock turns the row bold without a reload.
                        dgv.SelectedRows(index).DataBoundItem(16) = 1
                        dgv.SelectedRows(index).DataBoundItem(15) = 1
                        dgv.SelectedRows(index).Cells(16).Value = 1
                        dgv.SelectedRows(index).Cells(15).Value = 1
                        dgv.Refresh()
                    End If
                End If
            Catch ex As Exception
                ' Each row has its own Try, so a failure is logged and the loop moves on.
                AddTextLog(ex.Message, "LockToolStripMenuItem_Click")
            End Try
        Next

    End Sub

End Class
