' Tests of the records list (ucRecordsList) as the host joins it: signed in, handed the connection,
' InitQuery, placed on a window and shown, over the demo rows (stubs/demo.sql). The admin (1) has
' both cartables with every right; the operator (2) has only Sales (1), without delete, and no D
' right. Seven demo calls are in a cartable (8, 7, 5, 4, 3, 2, 1 newest first); call 6 is in none.
Imports System.IO
Imports MitaVo

''' <summary>
''' Each test opens the list afresh through Open, which resets the database first, so no test sees
''' rows or rights changed by another; xUnit calls Dispose after each test to close the window that
''' is left open.
''' </summary>
Public Class RecordsListTests
    Implements IDisposable

    ''' <summary>
    ''' The window from the latest Open; SendTo closes it and opens a second one partway through,
    ''' and Dispose closes whichever one is current at the end.
    ''' </summary>
    Private frm As Form

    ''' <summary>Shows the list for the user as the host does, after sSetup, and waits until it is loaded.</summary>
    Private Function Open(ByVal iUserId As Integer, ByVal sPassword As String, Optional ByVal bCartablePanel As Boolean = True, Optional ByVal sSetup As String = "") As ucRecordsList
        ' The reset runs before sSetup, so a setup statement such as SendTo's UPDATE of
        ' UserCartables changes the fresh demo rows and stays in place when sign-in reads the
        ' user's rights.
        ResetDatabase()
        If sSetup <> "" Then Scalar(sSetup)
        ' The arguments are the host's: connection string, user id as text, then password;
        ' HostTests shows that a wrong password throws instead of returning a form.
        frm = Program.Start({Conn, iUserId.ToString, sPassword})
        Dim records As ucRecordsList = frm.Controls.OfType(Of ucRecordsList).Single
        ' No online poll may start a load in the middle of a test.
        records.timerOnline.Interval = 3600000
        ' With Panel1 collapsed the list works without cartables: all eight demo calls are listed,
        ' call 6 included, and Delete marks a call deleted instead of taking it out of cartables.
        records.spldgv.Panel1Collapsed = Not bCartablePanel
        frm.Show()
        ' The form must be shown before the wait, because Loaded also requires the grid to be
        ' visible.
        Loaded(records)
        Return records
    End Function

    Private Sub Loaded(ByVal records As ucRecordsList)
        ' The load runs on the BackgroundWorker bw, so the rows are read only after the worker is
        ' idle and the grid is visible; every step that reloads (refresh, paging, cell filter, add
        ' to cartable) is followed by this wait.
        WaitUntil(Function() Not records.bw.IsBusy AndAlso records.dgv.Visible)
    End Sub

    Private Shared Function CallId(ByVal n As Integer) As String
        ' Example: CallId(5) is the 36-character id ending in 5; the prefix leaves room for only
        ' one digit, which fits the demo calls 1 to 9.
        Return "c0000000-0000-0000-0000-00000000000" & n
    End Function

    ''' <summary>The demo call numbers of the listed rows, top to bottom.</summary>
    Private Shared Function Calls(ByVal records As ucRecordsList) As String
        ' Cells(3) holds the CallId; Substring(35) keeps what follows the 35-character prefix, so
        ' listed ids for calls 8, 7 and 5 read "8,7,5".
        Return String.Join(",", records.dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value.ToString.Substring(35)))
    End Function

    Private Shared Sub SelectCall(ByVal records As ucRecordsList, ByVal n As Integer)
        ' First throws when the call is not listed, so the test fails here instead of acting on
        ' some other row.
        Dim row As DataGridViewRow = records.dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(3).Value.ToString = CallId(n))
        ' Making a cell in the row current selects that row and moves CurrentRow; DoEvents lets
        ' the grid's pending messages run, so fields that depend on the row, such as txtComment,
        ' are filled before the next step.
        records.dgv.CurrentCell = row.Cells(7)
        Application.DoEvents()
    End Sub

    ''' <summary>Opens the context menu on the selected row, as a right click does, and clicks the item.</summary>
    Private Shared Sub Click(ByVal records As ucRecordsList, ByVal item As ToolStripMenuItem)
        ' The menu is opened on the grid first, as a right click would open it, so the list can
        ' set its items for the current row before the click; the Lock test reads those item
        ' states afterwards.
        records.cmsMain.Show(records.dgv, New Point(20, 40))
        Application.DoEvents()
        item.PerformClick()
        ' Closing the menu and pumping messages again means no menu is still open when the next
        ' Click runs.
        records.cmsMain.Close()
        Application.DoEvents()
    End Sub

    Private Shared Function Usages(ByVal n As Integer, ByVal iType As Integer) As Integer
        ' Counts the usage rows that user 1 wrote for one call and one action type; in these tests
        ' lock is 7, unlock 8, delete 9, play 0, archive 3, send-to 1.
        Return CInt(Scalar("SELECT COUNT(*) FROM PlayedLog WHERE iUserId = 1 AND iType = " & iType & " AND CallId = '" & CallId(n) & "'"))
    End Function

    ''' <summary>Adds calls older than the demo ones, in no cartable and without a recording.</summary>
    Private Shared Sub AddCalls(ByVal iCount As Integer)
        ' Enumerable.Range(10, iCount) numbers the added calls from 10 upward, so their ids never
        ' clash with demo calls 1 to 9; AddCalls(43) adds calls 10 to 52. Their column list leaves
        ' out SecurityCartablId, so they show only when the cartable panel is hidden.
        Scalar("INSERT INTO OfflineCallInfo (CallId, PlayLock, Played, RecordServerID, CardId, ChannelId, LocationID, CallerID, CallerIDType, CallType, Duration, StartSaveMode, EndSaveMode, StartSaveDataGregorian, StartSaveDatePersian, StartSaveTime, FileName, SaveType, WeekDay, IsDeleted) VALUES " &
               String.Join(", ", Enumerable.Range(10, iCount).Select(Function(i) "('c0000000-0000-0000-0000-0000000000" & i & "', 0, 0, 1, 1, 1, 1, N'021', 1, 17, 10, 16, 4, 20261101, 14050810, 90000, N'old', 1, 3, 0)")))
    End Sub

    Private Shared Sub SelectFirstRows(ByVal records As ucRecordsList, ByVal iCount As Integer)
        ' Clearing first leaves exactly the first iCount rows selected, not those plus the current
        ' row.
        records.dgv.ClearSelection()
        For i As Integer = 0 To iCount - 1
            records.dgv.Rows(i).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub Load_ShowsTheCartablesCallsNewestFirstWithTotals()
        Dim records As ucRecordsList = Open(1, "admin")
        Assert.Equal("8,7,5,4,3,2,1", Calls(records))
        ' The Designer's three columns, then OfflineCallInfo's in the adapter's order.
        Dim table As DataTable = CType(records.BindingSource1.List, DataView).Table
        ' The grid has the Designer's three columns ahead of the bound ones, so bound column i is
        ' grid column i + 3.
        Assert.Equal(table.Columns.Count + 3, records.dgv.Columns.Count)
        For i As Integer = 0 To table.Columns.Count - 1
            Assert.Equal(table.Columns(i).ColumnName, records.dgv.Columns(i + 3).DataPropertyName)
        Next
        ' Seven calls on a single page give the range 1 to 7 out of a total of 7.
        Assert.Equal("[1 - 7] From 7 Record(s)", records.Text.Trim)
        Assert.EndsWith(records.Text, frm.Text)
        Assert.Equal("00:09:50", records.lblSumTime.Text)
        Assert.Equal({"Sales", "Support"}, records.lvCartabls.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.True(records.lvCartabls.Items.Cast(Of ListViewItem).All(Function(i) i.Checked))
        ' Row index 4 is call 3 in "8,7,5,4,3,2,1"; call 3 is in both cartables, and Cells(1)
        ' shows the row's 1-based position, 5.
        Dim row As DataGridViewRow = records.dgv.Rows(4)
        Assert.Equal("Sales,Support", row.Cells(2).FormattedValue)
        Assert.Equal("MissedCall", row.Cells(13).FormattedValue)
        Assert.Equal("00:00:00", row.Cells(15).FormattedValue)
        Assert.Equal("Ring", row.Cells(18).FormattedValue)
        Assert.Equal("2026/12/03", row.Cells(22).FormattedValue)
        Assert.Equal("1405/09/12", row.Cells(23).FormattedValue.ToString)
        Assert.Equal(5, row.Cells(1).FormattedValue)
    End Sub

    <Fact>
    Public Sub Paging_WithPageSize3_ShowsEveryCallOnce()
        Dim records As ucRecordsList = Open(1, "admin")
        ' A page size of 3 over 7 calls gives the pages 1-3, 4-6 and 7: btnLast shows the single
        ' call 1, and btnUp from there goes back to 4-6.
        records.txtCount.Text = "3"
        records.btnConstantRefresh.PerformClick()
        Loaded(records)
        Assert.Equal("8,7,5", Calls(records))
        Assert.False(records.btnUp.Enabled)
        records.btnDown.PerformClick()
        Loaded(records)
        Assert.Equal("4,3,2", Calls(records))
        Assert.Equal("[4 - 6] From 7 Record(s)", records.Text.Trim)
        ' The row number continues across pages, so the first row of page two shows 4, not 1.
        Assert.Equal("4", records.dgv.Rows(0).Cells(1).FormattedValue.ToString)
        records.btnLast.PerformClick()
        Loaded(records)
        Assert.Equal("1", Calls(records))
        Assert.False(records.btnDown.Enabled)
        records.btnUp.PerformClick()
        Loaded(records)
        Assert.Equal("4,3,2", Calls(records))
    End Sub

    <Fact>
    Public Sub CartableFilter_UntickedCartableDropsItsCalls()
        Dim records As ucRecordsList = Open(1, "admin")
        ' Tag "2" is Support, so unticking it leaves only the Sales calls, 7, 4, 3 and 1, the same
        ' list the operator sees.
        records.lvCartabls.Items.Cast(Of ListViewItem).First(Function(i) i.Tag.ToString = "2").Checked = False
        records.btnRefresh.PerformClick()
        Loaded(records)
        Assert.Equal("7,4,3,1", Calls(records))
        Assert.Equal("00:02:20", records.lblSumTime.Text)
    End Sub

    <Fact>
    Public Sub FilterByCell_KeepsTheCallsWithThatValue()
        Dim records As ucRecordsList = Open(1, "admin")
        ' With no cell selected nothing is filtered.
        records.dgv.ClearSelection()
        ' With nothing selected, the refresh and the switch to filter mode leave all seven calls
        ' listed; only the mouse-up below filters.
        records.RefreshFilter()
        records.btnFilter.PerformClick()
        Dim cell As DataGridViewCell = records.dgv.Rows(1).Cells(10)
        Assert.Equal("Reception", cell.Value)
        records.dgv.CurrentCell = cell
        Dim rect As Rectangle = records.dgv.GetCellDisplayRectangle(10, 1, True)
        ' OnMouseUp is protected on Control, so it is called through reflection; a left-button
        ' release inside cell 10 of row 1 filters the list to the calls with that cell's value,
        ' which here are calls 7, 4 and 1.
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(records.dgv, {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 2, rect.Y + 2, 0)})
        Loaded(records)
        Assert.Equal("7,4,1", Calls(records))
        Assert.Equal(DataGridViewSelectionMode.FullRowSelect, records.dgv.SelectionMode)
    End Sub

    <Fact>
    Public Sub LockAndUnlock_SetTheFlagAndWriteUsageRows()
        Dim records As ucRecordsList = Open(1, "admin")
        SelectCall(records, 1)
        Click(records, records.btnLock)
        Assert.Equal(1, CInt(Scalar("SELECT PlayLock FROM OfflineCallInfo WHERE CallId = '" & CallId(1) & "'")))
        Assert.Equal(1, Usages(1, 7))
        ' Cells(4) shows PlayLock; the current row already reads 1 without a refresh.
        Assert.Equal(1, CInt(records.dgv.CurrentRow.Cells(4).Value))
        ' A locked row offers Unlock instead of Lock and Delete.
        Click(records, records.btnUnLock)
        ' Click opens the menu while the row is still locked, so the states read here are the ones
        ' set for a locked row.
        Assert.False(records.btnLock.Enabled Or records.btnDelete.Enabled)
        Assert.Equal(0, CInt(Scalar("SELECT PlayLock FROM OfflineCallInfo WHERE CallId = '" & CallId(1) & "'")))
        Assert.Equal(1, Usages(1, 8))
    End Sub

    <Fact>
    Public Sub Delete_InCartableMode_TakesTheCallOutOfTheTickedCartables()
        Dim records As ucRecordsList = Open(1, "admin")
        ' Unticking Sales (Tag 1) leaves the Support calls 8, 5, 3 and 2; call 3 is in both, so
        ' Delete only removes Support from it, leaving "|1|" and IsDeleted unset.
        records.lvCartabls.Items.Cast(Of ListViewItem).First(Function(i) i.Tag.ToString = "1").Checked = False
        records.btnRefresh.PerformClick()
        Loaded(records)
        SelectCall(records, 3)
        Click(records, records.btnDelete)
        Assert.Equal("8,5,2", Calls(records))
        Assert.Equal("|1|", Scalar("SELECT SecurityCartablId FROM OfflineCallInfo WHERE CallId = '" & CallId(3) & "'"))
        ' IsDeleted comes back as a Boolean because the translator maps bit columns to boolean.
        Assert.Equal(False, Scalar("SELECT IsDeleted FROM OfflineCallInfo WHERE CallId = '" & CallId(3) & "'"))
        Assert.Equal(1, Usages(3, 9))
    End Sub

    <Fact>
    Public Sub Delete_WithoutTheCartablePanel_MarksTheCallDeleted()
        Dim records As ucRecordsList = Open(1, "admin", False)
        Assert.Equal("8,7,6,5,4,3,2,1", Calls(records))
        SelectCall(records, 6)
        Click(records, records.btnDelete)
        Assert.Equal(True, Scalar("SELECT IsDeleted FROM OfflineCallInfo WHERE CallId = '" & CallId(6) & "'"))
        records.btnRefresh.PerformClick()
        Loaded(records)
        Assert.Equal("8,7,5,4,3,2,1", Calls(records))
    End Sub

    <Fact>
    Public Sub Operator_WithoutDeleteRights_GetsNoLockOrDelete()
        ' The operator sees only the Sales calls; with no delete right, no delete usage row
        ' appears and call 4 stays in Sales, so the click changed nothing.
        Dim records As ucRecordsList = Open(2, "operator")
        Assert.Equal("7,4,3,1", Calls(records))
        SelectCall(records, 4)
        Click(records, records.btnDelete)
        Assert.False(records.btnLock.Enabled Or records.btnDelete.Enabled Or records.btnUnLock.Enabled)
        Assert.Equal("7,4,3,1", Calls(records))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM PlayedLog WHERE iType = 9")))
        Assert.Equal("|1|", Scalar("SELECT SecurityCartablId FROM OfflineCallInfo WHERE CallId = '" & CallId(4) & "'"))
    End Sub

    <Fact>
    Public Sub CommentSave_ShowsAfterARefresh()
        Dim records As ucRecordsList = Open(1, "admin")
        SelectCall(records, 4)
        records.txtComment.Text = "call back"
        records.btnCommentSave.PerformClick()
        Assert.Equal("call back", Scalar("SELECT Comment FROM OfflineCallInfo WHERE CallId = '" & CallId(4) & "'"))
        records.btnRefresh.PerformClick()
        Loaded(records)
        SelectCall(records, 1)
        ' Moving to call 1 and back to call 4 makes txtComment refill from the reloaded row
        ' instead of keeping the text typed earlier.
        SelectCall(records, 4)
        Assert.Equal("call back", records.txtComment.Text)
        ' Cells(27) holds the comment, so the grid row itself carries the saved value after the
        ' refresh.
        Assert.Equal("call back", records.dgv.CurrentRow.Cells(27).Value)
    End Sub

    <Fact>
    Public Sub Play_HandsTheSelectedCallsToThePlayer()
        Dim records As ucRecordsList = Open(1, "admin")
        SelectCall(records, 5)
        Click(records, records.btnWPlay)
        Assert.Equal(1, records.NorvivexMediaPlayerUC1.Playing.Count)
        Assert.EndsWith("call5.WAV", records.NorvivexMediaPlayerUC1.Playing(0).ToString)
        Assert.Equal(1, Usages(5, 0))
    End Sub

    <Fact>
    Public Sub ViewMenu_HidesAndShowsTheColumn()
        Dim records As ucRecordsList = Open(1, "admin")
        ' tsmiDuration switches column 15 on and off; this is the duration cell that the Load test
        ' reads.
        records.tsmiDuration.PerformClick()
        Assert.False(records.dgv.Columns(15).Visible)
        records.tsmiDuration.PerformClick()
        Assert.True(records.dgv.Columns(15).Visible)
    End Sub

    <Fact>
    Public Sub OnlinePoll_AddsANewCall()
        Dim records As ucRecordsList = Open(1, "admin")
        ' The new call 9 is in Sales ("|1|") and is dated after the demo calls, so the admin's
        ' list should place it first.
        Scalar("INSERT INTO OfflineCallInfo (CallId, PlayLock, Played, RecordServerID, CardId, ChannelId, LocationID, CallerID, CallerIDType, CallType, Duration, StartSaveMode, EndSaveMode, StartSaveDataGregorian, StartSaveDatePersian, StartSaveTime, FileName, SaveType, WeekDay, SecurityCartablId, IsDeleted) " &
               "VALUES ('" & CallId(9) & "', 0, 0, 1, 1, 1, 1, N'02199990000', 1, 17, 10, 16, 4, 20261209, 14050918, 90000, N'call9', 1, 3, N'|1|', 0)")
        records.timerOnline.Interval = 100
        ' Eight rows with the worker idle shows that the poll has both fetched the call and
        ' finished reloading.
        WaitUntil(Function() records.dgv.Rows.Count = 8 AndAlso Not records.bw.IsBusy)
        Assert.Equal("9,8,7,5,4,3,2,1", Calls(records))
        ' The poll itself fetched the newest call.
        Dim temDB As DataTable = GetType(ucRecordsList).GetField("m_temDB", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(records)
        Assert.Equal(CallId(9), temDB.Rows(0)("CallId").ToString)
        Assert.Equal("[1 - 8] From 8 Record(s)", records.Text.Trim)
    End Sub

    <Fact>
    Public Sub DeleteAll_DeletesTheSelectedRowsOrAllRows()
        ' There are 8 demo rows plus 43 added, 51 in all. Yes deletes the 21 selected rows and
        ' leaves 30; No then deletes all 30 remaining rows, giving 51 deleted rows, 51 delete
        ' usage rows and an empty grid.
        Dim records As ucRecordsList = Open(1, "admin", False)
        AddCalls(43)
        records.btnRefresh.PerformClick()
        Loaded(records)
        ' Delete all is offered when more than 20 rows are selected.
        SelectFirstRows(records, 21)
        DialogAnswer = DialogResult.Yes
        Click(records, records.btnDeleteAll)
        Assert.Equal(21, CInt(Scalar("SELECT COUNT(*) FROM OfflineCallInfo WHERE IsDeleted = 1")))
        Assert.Equal(30, records.dgv.Rows.Count)
        SelectFirstRows(records, 21)
        DialogAnswer = DialogResult.No
        Click(records, records.btnDeleteAll)
        Assert.Equal(51, CInt(Scalar("SELECT COUNT(*) FROM OfflineCallInfo WHERE IsDeleted = 1")))
        Assert.Equal(51, CInt(Scalar("SELECT COUNT(*) FROM PlayedLog WHERE iType = 9")))
        Assert.Equal(0, records.dgv.Rows.Count)
        Assert.Equal({"Selected or all", "Selected or all"}, Dialogs)
    End Sub

    <Fact>
    Public Sub PlayWithGoldWave_StartsTheEditorOnTheCallsFile()
        ' The string that FakeProgram returns is later passed to Argument to read the argument the
        ' editor was started with.
        Dim sArgument As String = FakeProgram(EditorPath)
        Dim records As ucRecordsList = Open(1, "admin")
        SelectCall(records, 5)
        Click(records, records.btnGPlay)
        ' The editor receives the full path of call 5's recording, built from its server, card and
        ' channel folders.
        Assert.Equal("/tmp/mitavo/records/Server1/card1channel2/call5.WAV", Argument(sArgument))
        Assert.Equal(1, Usages(5, 10))
        ' Removing the editor's folder after the test keeps it from being started by any later
        ' test.
        Directory.Delete(Path.GetDirectoryName(EditorPath), True)
    End Sub

    <Fact>
    Public Sub FindTargetAndViewFax_OpenTheCallsFolderAndTheFax()
        Dim sOpened As String = FakeProgram("/tmp/mitavo/opener/xdg-open")
        ' Putting the opener's folder at the front of PATH makes it the program that gets started
        ' to open folders and files.
        Environment.SetEnvironmentVariable("PATH", "/tmp/mitavo/opener:" & Environment.GetEnvironmentVariable("PATH"))
        Dim records As ucRecordsList = Open(1, "admin")
        SelectCall(records, 4)
        Click(records, records.btnFindTarget)
        Assert.Equal("/tmp/mitavo/records/Server1/card1channel1", Argument(sOpened))
        Assert.Equal(1, Usages(4, 5))
        File.Delete(sOpened)
        SelectCall(records, 8)
        Click(records, records.btnViewFax)
        Assert.Equal("/tmp/mitavo/records/Server1/card2channel1/call8.tif", Argument(sOpened))
        Assert.Equal(1, Usages(8, 4))
    End Sub

    <Fact>
    Public Sub SendTo_CopiesTheCallsFileToTheChosenFolder()
        Dim sTarget As String = "/tmp/mitavo/sendto"
        ' The target folder is recreated empty so that GetFiles later sees only files that this
        ' test copied.
        If Directory.Exists(sTarget) Then Directory.Delete(sTarget, True)
        Directory.CreateDirectory(sTarget)
        Dim records As ucRecordsList = Open(1, "admin")
        records.FolderBrowserDialog1.SelectedPath = sTarget
        DialogAnswer = DialogResult.OK
        SelectCall(records, 5)
        Click(records, records.btnSendTo)
        Assert.Equal("recording 5", File.ReadAllText(Path.Combine(sTarget, "call5.WAV")))
        Assert.Equal(1, Usages(5, 1))

        ' Calls of a cartable without the Play right are not copied.
        frm.Close()
        File.Delete(Path.Combine(sTarget, "call5.WAV"))
        ' The first three rows are calls 8, 7 and 5; 8 and 5 are in Support only, and Support has
        ' just lost its Play right, so only call 7 (Sales) is copied.
        records = Open(1, "admin", True, "UPDATE UserCartables SET bPlay = 0 WHERE iUserId = 1 AND CartableId = 2")
        records.FolderBrowserDialog1.SelectedPath = sTarget
        DialogAnswer = DialogResult.OK
        SelectFirstRows(records, 3)
        Click(records, records.btnSendTo)
        Assert.Equal({"call7.WAV"}, Directory.GetFiles(sTarget).Select(Function(f) Path.GetFileName(f)).ToArray)
    End Sub

    <Fact>
    Public Sub PropertiesAndAddToPhoneBook_OpenTheCallsDetailsAndEntry()
        Dim records As ucRecordsList = Open(1, "admin")
        SelectCall(records, 5)
        ' The properties module shows the details of the call that it is handed, and logs it.
        Click(records, records.btnPropertise)
        Assert.Equal({"Properties"}, Dialogs)
        Assert.Equal(1, Usages(5, 6))
        ' DialogFill types into the dialog's single TextBox, and answering OK saves that name on
        ' the call and as a phone-book entry with the call's number.
        DialogFill = Sub(f) f.Controls.OfType(Of TextBox).Single.Text = "Rahimi"
        DialogAnswer = DialogResult.OK
        Click(records, records.btnAddToPhonbook)
        Assert.Equal("Rahimi", Scalar("SELECT PhoneBookName FROM OfflineCallInfo WHERE CallId = '" & CallId(5) & "'"))
        Assert.Equal("09351112233", Scalar("SELECT chNumber FROM PhoneBook WHERE chName = 'Rahimi'"))
    End Sub

    <Fact>
    Public Sub AddToCartable_PutsTheCallInTheTickedCartableAndReloads()
        Dim records As ucRecordsList = Open(1, "admin", False)
        SelectCall(records, 6)
        ' SetItemChecked(1) ticks the second cartable, Support, whose id 2 ends up in
        ' SecurityCartablId.
        DialogFill = Sub(f) f.Controls.OfType(Of CheckedListBox).Single.SetItemChecked(1, True)
        DialogAnswer = DialogResult.OK
        Click(records, records.btnAddToCartable)
        Loaded(records)
        ' The list reloads: call 6, the third row, now shows its cartable.
        Assert.Equal("|2|", Scalar("SELECT SecurityCartablId FROM OfflineCallInfo WHERE CallId = '" & CallId(6) & "'"))
        ' With the panel hidden the order is 8, 7, 6, so call 6 is row 2.
        Assert.Equal("Support", records.dgv.Rows(2).Cells(2).FormattedValue)
    End Sub

    <Fact>
    Public Sub Archive_LogsTheCallsAndAsksForTheArchiveFolder()
        Dim records As ucRecordsList = Open(1, "admin")
        ' The first two rows are calls 8 and 7, and each gets one archive usage row.
        SelectFirstRows(records, 2)
        ' The archive module's folder dialog is closed unanswered, after the usage rows are written.
        Click(records, records.btnArchive)
        Assert.Equal(1, Usages(8, 3))
        Assert.Equal(1, Usages(7, 3))
        Assert.Equal(1, Dialogs.Count)
    End Sub

    <Fact>
    Public Sub PrintPreview_PrintsTheSelectedRowsOrAllRows()
        Dim records As ucRecordsList = Open(1, "admin", False)
        AddCalls(43)
        records.btnRefresh.PerformClick()
        Loaded(records)
        ' Prints into a PreviewPrintController and counts the pages it produced, so no printer is
        ' used.
        Dim pages As Func(Of Integer) = Function()
                                            Dim preview As New Printing.PreviewPrintController
                                            records.PrintPreviewDialog1.Document.PrintController = preview
                                            records.PrintPreviewDialog1.Document.Print()
                                            Return preview.GetPreviewPageInfo().Length
                                        End Function
        SelectCall(records, 5)
        ' Yes prints only the selected call, one page; No prints all 51 rows, which takes more
        ' than one page.
        DialogAnswer = DialogResult.Yes
        Click(records, records.btnPrintPriview)
        Assert.Equal(1, pages())
        DialogAnswer = DialogResult.No
        Click(records, records.btnPrintPriview)
        Assert.True(pages() > 1)
        ' Each time the choice, then the preview.
        Assert.Equal(4, Dialogs.Count)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the form ends the list's timers and worker along with the window before the next
        ' test resets the database.
        If frm IsNot Nothing Then frm.Close()
    End Sub
End Class
