' The usage report: frmUsageReport and ucRecordUsagesList as the host opens them.
Imports System.IO
Imports System.Reflection
Imports MitaVo

Public Class UsageReportTests
    Implements IDisposable

    ''' <summary>
    ''' CallIds of demo calls that the usage rows point at; each test compares against the database
    ''' by these ids, so the demo rows and these ids must change together.
    ''' </summary>
    Private Const Call1 As String = "c0000000-0000-0000-0000-000000000001"
    Private Const Call2 As String = "c0000000-0000-0000-0000-000000000002"
    Private Const Call3 As String = "c0000000-0000-0000-0000-000000000003"
    ''' <summary>
    ''' The form under test, replaced by Open; Dispose closes whichever instance is current when the
    ''' test ends.
    ''' </summary>
    Private frm As frmUsageReport
    ''' <summary>
    ''' The form's UcRecordUsagesList1, taken after Init, so every button and the grid are reached
    ''' through this one reference.
    ''' </summary>
    Private list As ucRecordUsagesList

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from freshly reset demo rows
    ''' and an admin session.
    ''' </summary>
    Public Sub New()
        ResetDatabase()
        Open(1, "admin")
    End Sub

    ''' <summary>
    ''' Disposes any earlier form before opening a new one, so a test can switch users (Open(2,
    ''' "operator")) or re-read changed rights within one test.
    ''' </summary>
    Private Sub Open(ByVal iUserId As Integer, ByVal sPassword As String)
        If frm IsNot Nothing Then frm.Dispose()
        frm = New frmUsageReport
        frm.Init(Conn, iUserId, sPassword, "", "")
        list = frm.UcRecordUsagesList1
        frm.Show()
        ' Show has to run before the wait, because the wait needs the grid to be visible.
        WaitLoaded()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' A load counts as finished only when the grid is visible and the background worker is idle;
    ''' checking the worker alone could pass before the first load has even started.
    ''' </summary>
    Private Sub WaitLoaded()
        WaitUntil(Function() list.dgv.Visible AndAlso Not list.bw.IsBusy)
    End Sub

    ''' <summary>
    ''' Every click that reloads the list must be followed by this wait; otherwise the asserts would
    ''' read the rows of the previous load.
    ''' </summary>
    Private Sub Click(ByVal item As ToolStripItem)
        item.PerformClick()
        WaitLoaded()
    End Sub

    ''' <summary>
    ''' Returns the value as the grid shows it, not the stored one, so the asserts compare displayed
    ''' text such as "00:02:00".
    ''' </summary>
    Private Function Cell(ByVal iRow As Integer, ByVal iColumn As Integer) As Object
        Return list.dgv.Rows(iRow).Cells(iColumn).FormattedValue
    End Function

    ''' <summary>
    ''' Clears the selection first, so the given indexes are the only selected rows.
    ''' </summary>
    Private Sub SelectRows(ByVal ParamArray rows() As Integer)
        list.dgv.ClearSelection()
        For Each i As Integer In rows
            list.dgv.Rows(i).Selected = True
        Next
    End Sub

    ''' <summary>Opens the context menu on the selected rows, as a right click does, and closes it.</summary>
    Private Sub OpenMenu()
        ' Showing the menu is what sets its items' Enabled states; the tests read them only after
        ' this call. It is closed again at once so no menu stays open.
        list.cmsMain.Show(list.dgv, New Point(5, 5))
        list.cmsMain.Close()
    End Sub

    ''' <summary>
    ''' Counts one call's PlayedLog rows of one iType. The counts include the demo's own rows, so
    ''' some tests expect 2 after a single action.
    ''' </summary>
    Private Function Usages(ByVal sCallId As String, ByVal iType As Integer) As Integer
        Return CInt(Scalar("SELECT COUNT(*) FROM PlayedLog WHERE CallId = '" & sCallId & "' AND iType = " & iType))
    End Function

    <Fact>
    Public Sub Load_ListsUsageRowsNewestFirstWithTotals()
        ' The demo has 8 usage rows, and column 8 is ordered newest first.
        Assert.Equal(8, list.dgv.Rows.Count)
        Assert.Equal("2026/12/15", list.dgv.Rows(0).Cells(8).Value)
        Assert.Equal("2026/12/11", list.dgv.Rows(7).Cells(8).Value)
        ' Column 47 counts down from the total: the first of 8 rows shows 8 and the last shows 1.
        Assert.Equal("8", Cell(0, 47).ToString)
        Assert.Equal("1", Cell(7, 47).ToString)
        Assert.Equal(ucRecordUsagesList.fAction(3), Cell(0, 49))
        Assert.Equal(ucRecordUsagesList.fAction(10), Cell(4, 49))
        Assert.Equal("00:02:00", Cell(0, 26))
        Assert.Equal("/tmp/mitavo/records\Server1\card1channel2\call2.WAV", list.dgv.Rows(0).Cells(36).Value)
        ' The caption has the form "[first - last] From total Record(s) ", trailing space
        ' included.
        Assert.Equal("[1 - 8] From 8 Record(s) ", frm.Text)
        Assert.Equal("00:09:15", list.lblSumTime.Text)
        Assert.Equal("3 Record(s)", list.lblCount.Text)
    End Sub

    <Fact>
    Public Sub UserSeesOnlyTheUsersTheyMaySee()
        ' User 2 sees only the usage rows whose user name column (4) is operator, 3 of the 8.
        Open(2, "operator")
        Assert.Equal(3, list.dgv.Rows.Count)
        Assert.All(list.dgv.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("operator", r.Cells(4).Value))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        ' Init itself refuses a wrong password by throwing, before any form is shown.
        Assert.Throws(Of UnauthorizedAccessException)(Sub() Call New frmUsageReport().Init(Conn, 1, "wrong", "", ""))
    End Sub

    <Fact>
    Public Sub Paging_MovesThroughPagesAndDisablesAtTheEnds()
        ' The page size is read from txtCount when Refresh is clicked. With 8 rows and a size of 3
        ' the pages are 1-3, 4-6 and 7-8.
        list.txtCount.Text = "3"
        Click(list.btnRefresh)
        Assert.Equal("[1 - 3] From 8 Record(s) ", frm.Text)
        ' On the first page First and Up are off; on the last page Down and Last are off.
        Assert.False(list.btnFirst.Enabled Or list.btnUp.Enabled)
        Assert.True(list.btnDown.Enabled And list.btnLast.Enabled)
        Click(list.btnDown)
        Assert.Equal("[4 - 6] From 8 Record(s) ", frm.Text)
        Assert.Equal("2026/12/13", list.dgv.Rows(0).Cells(8).Value)
        Click(list.btnLast)
        Assert.Equal("[7 - 8] From 8 Record(s) ", frm.Text)
        Assert.Equal("2026/12/11", list.dgv.Rows(1).Cells(8).Value)
        Assert.False(list.btnDown.Enabled Or list.btnLast.Enabled)
        Click(list.btnUp)
        Assert.Equal("[4 - 6] From 8 Record(s) ", frm.Text)
        Click(list.btnFirst)
        Assert.Equal("[1 - 3] From 8 Record(s) ", frm.Text)
        ' Text that is not a number leaves the page size at 3 instead of failing.
        list.txtCount.Text = "abc"
        Click(list.btnRefresh)
        Assert.Equal(3, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub RowNumbers_CountDownAcrossPages()
        ' 4 more rows make 12. With pages of 3, the second page starts at number 12 - 3 = 9, so
        ' numbering follows the total rather than restarting on each page.
        AddUsageRows(4, Call3)
        list.txtCount.Text = "3"
        Click(list.btnRefresh)
        Click(list.btnDown)
        Assert.Equal("9", Cell(0, 47).ToString)
    End Sub

    <Fact>
    Public Sub LastPage_OfAnExactMultipleIsNotEmpty()
        ' 9 rows in pages of 3: the last page must be 7-9, not an empty page that starts at 10.
        AddUsageRows(1, Call3)
        list.txtCount.Text = "3"
        Click(list.btnRefresh)
        Click(list.btnLast)
        Assert.Equal("[7 - 9] From 9 Record(s) ", frm.Text)
    End Sub

    <Fact>
    Public Sub Refresh_AndOnlinePoll_ShowNewUsageRows()
        Scalar("INSERT INTO PlayedLog (CallId, chUserName, iUserId, chDateP, chDateG, chTime, bProfPlay, iType) VALUES ('" & Call3 & "', 'admin', 1, '1405/09/25', '2026/12/16', '07:00:00', 0, 4)")
        ' The constant refresh button reloads and picks up the row inserted directly into the
        ' database.
        Click(list.btnConstantRefresh)
        Assert.Equal(9, list.dgv.Rows.Count)
        Assert.Equal("2026/12/16", list.dgv.Rows(0).Cells(8).Value)
        Scalar("INSERT INTO PlayedLog (CallId, chUserName, iUserId, chDateP, chDateG, chTime, bProfPlay, iType) VALUES ('" & Call3 & "', 'admin', 1, '1405/09/26', '2026/12/17', '07:00:00', 0, 4)")
        ' The online timer is shortened to 100 ms so its poll fires within the wait; the second
        ' insert only shows up through that poll.
        list.timerOnline.Interval = 100
        WaitUntil(Function() list.dgv.Rows.Count = 10 AndAlso Not list.bw.IsBusy)
        Assert.Equal("2026/12/17", list.dgv.Rows(0).Cells(8).Value)
        ' The poll itself fetched the newest usage row.
        Dim temDB As DataTable = GetType(ucRecordUsagesList).GetField("m_temDB", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(list)
        ' m_temDB is read by reflection to show the poll itself fetched the new row, not some
        ' other reload.
        Assert.Equal("2026/12/17", temDB.Rows(0)("CHDATEG"))
    End Sub

    <Fact>
    Public Sub FilterOnACell_KeepsOnlyItsRows()
        ' With no cell selected nothing is filtered.
        list.dgv.ClearSelection()
        ' RefreshFilter returns False when there is no selected cell to filter on.
        Assert.False(list.RefreshFilter())
        ' The filter button comes first, so that a single cell, not a whole row, can be selected.
        Click(list.btnFilter)
        list.dgv.ClearSelection()
        list.dgv.Rows(1).Cells(4).Selected = True
        ' dgv_MouseUp is private, so reflection calls it as a mouse release over the grid would;
        ' the event args are passed as Nothing.
        GetType(ucRecordUsagesList).GetMethod("dgv_MouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {list.dgv, Nothing})
        WaitLoaded()
        Assert.Equal(3, list.dgv.Rows.Count)
        Assert.All(list.dgv.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("operator", r.Cells(4).Value))
        ' After the filter the grid is back in full-row selection.
        Assert.Equal(DataGridViewSelectionMode.FullRowSelect, list.dgv.SelectionMode)
    End Sub

    <Fact>
    Public Sub View_HidesAndShowsItsColumn()
        ' Each click toggles its column, so two clicks restore the start state.
        list.tsmiUserName.PerformClick()
        Assert.False(list.dgv.Columns(4).Visible)
        list.tsmiUserName.PerformClick()
        Assert.True(list.dgv.Columns(4).Visible)
        ' Used Comment is the usage's own comment, hidden at first.
        list.tsmiUsageComment.PerformClick()
        Assert.True(list.dgv.Columns(14).Visible)
        list.tsmiUsageComment.PerformClick()
        Assert.False(list.dgv.Columns(14).Visible)
    End Sub

    <Fact>
    Public Sub CommentSave_WritesTheCallsCommentAndShowsItAfterRefresh()
        SelectRows(0)
        list.txtComment.Text = "checked"
        ' The comment is saved on the call of the selected row (Call2) in OfflineCallInfo and
        ' shown in its grid cell right away.
        list.btnCommentSave.PerformClick()
        Assert.Equal("checked", Scalar("SELECT Comment FROM OfflineCallInfo WHERE CallId = '" & Call2 & "'"))
        Assert.Equal("checked", list.dgv.Rows(0).Cells(38).Value)
        Click(list.btnRefresh)
        ' After the refresh, row 4 also shows the comment, since it belongs to the same call.
        Assert.Equal("checked", list.dgv.Rows(4).Cells(38).Value)
    End Sub

    <Fact>
    Public Sub CommentSave_WithNoRowSelectedChangesNothing()
        list.dgv.ClearSelection()
        list.txtComment.Text = "lost"
        list.btnCommentSave.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM OfflineCallInfo WHERE Comment = 'lost'")))
        ' With nothing selected, saving writes no row and opens no dialog.
        Assert.Empty(Dialogs)
    End Sub

    <Fact>
    Public Sub LockAndUnlock_WriteTheCallAndTheirUsageRows()
        SelectRows(1)
        OpenMenu()
        ' Call1's row is unlocked, so the menu offers Lock.
        Assert.True(list.btnLock.Enabled)
        list.btnLock.PerformClick()
        Assert.Equal(1, CInt(Scalar("SELECT PlayLock FROM OfflineCallInfo WHERE CallId = '" & Call1 & "'")))
        ' Locking updates the grid in place: column 15 becomes 1 and column 12 becomes 2, with no
        ' reload.
        Assert.Equal(1, CInt(list.dgv.Rows(1).Cells(15).Value))
        Assert.Equal(2, CInt(list.dgv.Rows(1).Cells(12).Value))
        ' Lock and unlock each add one PlayedLog row for the call, of type 7 and type 8.
        Assert.Equal(1, Usages(Call1, 7))
        OpenMenu()
        Assert.True(list.btnUnLock.Enabled)
        Assert.False(list.btnLock.Enabled)
        list.btnUnLock.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT PlayLock FROM OfflineCallInfo WHERE CallId = '" & Call1 & "'")))
        Assert.Equal(1, Usages(Call1, 8))
    End Sub

    <Fact>
    Public Sub Delete_MarksTheCallDeletedAndTakesTheRowOff()
        SelectRows(1)
        OpenMenu()
        list.btnDelete.PerformClick()
        ' The call is flagged IsDeleted, a type 9 usage row is logged, and its grid row is removed
        ' (8 down to 7).
        Assert.True(CBool(Scalar("SELECT IsDeleted FROM OfflineCallInfo WHERE CallId = '" & Call1 & "'")))
        Assert.Equal(1, Usages(Call1, 9))
        Assert.Equal(7, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub DeleteAll_DeletesTheCallsOfAllSelectedRows()
        ' 8 demo rows plus 14 make 22, and 21 of them are selected, which leaves one unselected
        ' row.
        AddUsageRows(14, Call3)
        Click(list.btnRefresh)
        SelectRows(Enumerable.Range(0, 21).ToArray)
        OpenMenu()
        ' Available rather than Enabled is checked for this item.
        Assert.True(list.btnDeleteAll.Available)
        DialogAnswer = DialogResult.Yes
        list.btnDeleteAll.PerformClick()
        ' Yes deletes the calls of the selected rows: 3 distinct calls, with one type 9 row for
        ' each of the 21 rows; only the unselected row stays listed.
        Assert.Equal(3, CInt(Scalar("SELECT COUNT(*) FROM OfflineCallInfo WHERE IsDeleted = 1")))
        Assert.Equal(21, CInt(Scalar("SELECT COUNT(*) FROM PlayedLog WHERE iType = 9")))
        Assert.Equal(1, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub DeleteAll_ClosedQuestionDeletesNothingAndAllRowsDeletesTheList()
        SelectRows(0)
        OpenMenu()
        DialogAnswer = DialogResult.Yes
        ' Yes on one selected row logs one type 9 row and removes that row, leaving 7.
        list.btnDeleteAll.PerformClick()
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM PlayedLog WHERE iType = 9")))
        SelectRows(0)
        ' None closes the question with the close box; nothing is deleted and all 7 rows stay.
        DialogAnswer = DialogResult.None
        list.btnDeleteAll.PerformClick()
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM PlayedLog WHERE iType = 9")))
        Assert.Equal(7, list.dgv.Rows.Count)
        DialogAnswer = DialogResult.No
        ' No acts on every listed row: 1 + 7 = 8 type 9 rows, all 3 calls deleted, and the list
        ' emptied.
        list.btnDeleteAll.PerformClick()
        Assert.Equal(8, CInt(Scalar("SELECT COUNT(*) FROM PlayedLog WHERE iType = 9")))
        Assert.Equal(3, CInt(Scalar("SELECT COUNT(*) FROM OfflineCallInfo WHERE IsDeleted = 1")))
        Assert.Equal(0, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub UserWithoutRights_IsOfferedNoPlaySendLockOrDelete()
        Open(2, "operator")
        SelectRows(0)
        OpenMenu()
        ' Without rights the four items are disabled; the item's name is passed as the assert
        ' message.
        For Each item As ToolStripMenuItem In {list.btnWPlay, list.btnSendTo, list.btnLock, list.btnDelete}
            Assert.False(item.Enabled, item.Name)
        Next
        ' Clicking the disabled items directly must still change nothing in the database.
        list.btnDelete.PerformClick()
        list.btnLock.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM OfflineCallInfo WHERE IsDeleted = 1 OR CallId = '" & Call1 & "' AND PlayLock = 1")))
    End Sub

    <Fact>
    Public Sub Play_HandsTheCallsToThePlayer()
        SelectRows(2)
        list.btnWPlay.PerformClick()
        ' The player receives the path with forward slashes, and a type 0 usage row is logged.
        Assert.Equal("Playing /tmp/mitavo/records/Server1/card2channel1/call3.WAV", list.NorvivexMediaPlayerUC1.Playing(0))
        Assert.Equal(2, Usages(Call3, 0))
    End Sub

    <Fact>
    Public Sub GPlay_HandsTheFileToTheEditor()
        ' FakeProgram installs a script at the editor's path and returns the file it will write
        ' its argument to.
        Dim sArgument As String = FakeProgram(EditorPath)
        SelectRows(2)
        OpenMenu()
        list.btnGPlay.PerformClick()
        Assert.Equal("/tmp/mitavo/records/Server1/card2channel1/call3.WAV", Argument(sArgument))
        Assert.Equal(1, Usages(Call3, 10))
        ' The fake editor is removed afterwards so no later test finds it.
        Directory.Delete(Path.GetDirectoryName(EditorPath), True)
    End Sub

    <Fact>
    Public Sub Properties_ShowsTheCall()
        SelectRows(2)
        list.btnPropertise.PerformClick()
        ' The closer timer answered the properties dialog and recorded its caption.
        Assert.Equal({"Properties"}, Dialogs)
        Assert.Equal(1, Usages(Call3, 6))
    End Sub

    <Fact>
    Public Sub AddToPhonebook_NamesTheCallersNumber()
        SelectRows(2)
        ' The dialog's first text box is filled before it is answered OK, the way a user types the
        ' name.
        DialogFill = Sub(f) f.Controls.OfType(Of TextBox).First.Text = "Rahimi"
        DialogAnswer = DialogResult.OK
        list.btnAddToPhonbook.PerformClick()
        Assert.Equal("Rahimi", Scalar("SELECT p.chName FROM PhoneBook p INNER JOIN OfflineCallInfo i ON p.ID = i.PhoneBookID WHERE i.CallId = '" & Call3 & "'"))
    End Sub

    <Fact>
    Public Sub AddToCartable_AddsTheCallToTheTickedCartable()
        SelectRows(1)
        ' The second cartable in the dialog's list is ticked.
        DialogFill = Sub(f) f.Controls.OfType(Of CheckedListBox).First.SetItemChecked(1, True)
        DialogAnswer = DialogResult.OK
        list.btnAddToCartable.PerformClick()
        WaitLoaded()
        ' The call's SecurityCartablId holds both cartables afterwards, and the list reloads with
        ' the new usage row (9 rows).
        Assert.Equal("|1|2|", Scalar("SELECT SecurityCartablId FROM OfflineCallInfo WHERE CallId = '" & Call1 & "'"))
        Assert.Equal(2, Usages(Call1, 2))
        Assert.Equal(9, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub Archive_LogsTheSelectedCallsAndAsksForTheFolder()
        SelectRows(0, 2)
        list.btnArchive.PerformClick()
        ' Exactly one dialog, for picking the folder, is raised. Each selected call gets a type 3
        ' row; Call2 reaches 2 because the demo already has one.
        Assert.Single(Dialogs)
        Assert.Equal(2, Usages(Call2, 3))
        Assert.Equal(1, Usages(Call3, 3))
    End Sub

    <Fact>
    Public Sub FindAndViewFax_OpenTheFolderOrTheFaxOrReportAMissingFile()
        ' A fake xdg-open is placed first on PATH. It writes its argument to "opened", which shows
        ' what the control asked the desktop to open.
        Dim sOpener As String = Path.Combine(Path.GetTempPath(), "opener")
        Directory.CreateDirectory(sOpener)
        File.WriteAllText(Path.Combine(sOpener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & sOpener & "/opened" & vbLf)
        Process.Start("chmod", "+x " & sOpener & "/xdg-open").WaitForExit()
        File.Delete(sOpener & "/opened")
        Environment.SetEnvironmentVariable("PATH", sOpener & ":" & Environment.GetEnvironmentVariable("PATH"))
        SelectRows(2)
        list.btnFindTarget.PerformClick()
        WaitUntil(Function() File.Exists(sOpener & "/opened"))
        ' Find Target opens the recording's folder, not the file itself.
        Assert.Equal("/tmp/mitavo/records/Server1/card2channel1", File.ReadAllText(sOpener & "/opened").Trim)
        Assert.Equal(2, Usages(Call3, 5))

        ' A type 0 usage row for the demo call whose recording is call8.tif puts that call at the
        ' top of the list.
        Scalar("INSERT INTO PlayedLog (CallId, chUserName, iUserId, chDateP, chDateG, chTime, bProfPlay, iType) VALUES ('c0000000-0000-0000-0000-000000000008', 'admin', 1, '1405/09/25', '2026/12/16', '07:00:00', 0, 0)")
        Click(list.btnRefresh)
        SelectRows(0)
        OpenMenu()
        File.Delete(sOpener & "/opened")
        list.btnViewFax.PerformClick()
        WaitUntil(Function() File.Exists(sOpener & "/opened"))
        ' View Fax opens the .tif file itself and logs a type 4 row.
        Assert.Equal("/tmp/mitavo/records/Server1/card2channel1/call8.tif", File.ReadAllText(sOpener & "/opened").Trim)
        Assert.Equal(1, Usages("c0000000-0000-0000-0000-000000000008", 4))

        File.Delete(Path.Combine(RecordsFolder, "Server1/card2channel1/call3.WAV"))
        File.Delete(sOpener & "/opened")
        ' After the refresh Call3 is no longer on row 2, so its row is looked up by CallId.
        SelectRows(list.dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString = Call3).Index)
        list.btnFindTarget.PerformClick()
        Assert.Contains("File", Dialogs)
        ' With the recording gone, a dialog captioned "File" appears and nothing is opened.
        Assert.False(File.Exists(sOpener & "/opened"))
    End Sub

    <Fact>
    Public Sub SendTo_CopiesTheFilesAndStopsAtAMissingOne()
        Dim sTarget As String = Path.Combine(Path.GetTempPath(), "sendto")
        If Directory.Exists(sTarget) Then Directory.Delete(sTarget, True)
        Directory.CreateDirectory(sTarget)
        File.Delete(Path.Combine(RecordsFolder, "Server1/card2channel1/call3.WAV"))
        list.FolderBrowserDialog1.SelectedPath = sTarget
        DialogAnswer = DialogResult.OK
        ' The last selected row comes first: call 1, then the missing call 3, where it stops before call 2.
        SelectRows(0, 2, 6)
        list.btnSendTo.PerformClick()
        ' Only call1.WAV arrived, and Call2 got no type 1 row, because sending stopped at the
        ' missing call 3.
        Assert.Equal({"call1.WAV"}, Directory.GetFiles(sTarget).Select(Function(f) Path.GetFileName(f)).ToArray)
        Assert.Equal(2, Usages(Call1, 1))
        Assert.Equal(0, Usages(Call2, 1))
        Assert.Contains("File", Dialogs)

        ' In cartable-only mode a call whose cartables lack the Play right is not sent.
        Scalar("UPDATE UserCartables SET bPlay = 0 WHERE iUserId = 1 AND CartableId = 2")
        ' The form is reopened so that the changed bPlay right is read.
        Open(1, "admin")
        ' Uncollapsing Panel1 switches the list to cartable-only mode.
        list.spldgv.Panel1Collapsed = False
        File.Delete(Path.Combine(sTarget, "call1.WAV"))
        list.FolderBrowserDialog1.SelectedPath = sTarget
        SelectRows(0, 1)
        list.btnSendTo.PerformClick()
        ' The folder again holds only call1.WAV: the call whose cartable lacks Play was skipped.
        Assert.Equal({"call1.WAV"}, Directory.GetFiles(sTarget).Select(Function(f) Path.GetFileName(f)).ToArray)
    End Sub

    <Fact>
    Public Sub PrintPreview_PagesALongList()
        ' 48 rows with a comment each make the print run onto several pages.
        AddUsageRows(40, Call3)
        ' Every usage row has a comment, which prints as a band of its own below the row.
        Scalar("UPDATE PlayedLog SET chComment = 'note ' || iId")
        Click(list.btnRefresh)
        list.tsmiUsageComment.PerformClick()
        ' No answers the question about selected rows. The later row count equal to the grid's
        ' shows that the whole list was printed.
        DialogAnswer = DialogResult.No
        list.btnPrintPriview.PerformClick()
        ' Two dialogs: that question and the preview.
        Assert.Equal(2, Dialogs.Count)
        Dim doc As Printing.PrintDocument = list.PrintPreviewDialog1.Document
        Dim headers As New HashSet(Of Integer)
        ' Bottom margins less than a comment band apart, so that pages end after a row and after a comment.
        For iMargin As Integer = 100 To 200 Step 20
            doc.DefaultPageSettings.Margins.Bottom = iMargin
            Dim preview As New Printing.PreviewPrintController
            doc.PrintController = preview
            doc.Print()
            Dim iRows As Integer = 0
            Dim totals As New HashSet(Of String)
            For Each info As Printing.PreviewPageInfo In preview.GetPreviewPageInfo()
                ' A page is a bitmap of a pixel per 1/100 inch, with its table at the margins of 100.
                Dim page As Bitmap = info.Image
                ' The page is copied out once as 32-bit ARGB, so that Dark can test pixels without
                ' touching the bitmap again.
                Dim data As Imaging.BitmapData = page.LockBits(New Rectangle(Point.Empty, page.Size), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
                Dim pixels(page.Width * page.Height - 1) As Integer
                Runtime.InteropServices.Marshal.Copy(data.Scan0, pixels, 0, pixels.Length)
                page.UnlockBits(data)
                Dim Dark As Func(Of Integer, Integer, Boolean) = Function(x, y) Color.FromArgb(pixels(y * page.Width + x)).GetBrightness < 0.5
                ' Everything drawn must stay above this line, the page height minus the bottom
                ' margin.
                Dim iBottom As Integer = page.Height - iMargin
                ' The table's right edge, and its band borders: the lines drawn across it.
                Dim xRight As Integer = Enumerable.Range(100, 627).Last(Function(x) Dark(x, 101))
                ' A border line is a row where more than 90% of the pixels between x = 100 and the
                ' right edge are dark.
                Dim lines As List(Of Integer) = Enumerable.Range(100, page.Height - 100).Where(Function(y) Enumerable.Range(100, xRight - 100).Count(Function(x) Dark(x, y)) > 0.9 * (xRight - 100)).ToList
                Assert.True(lines.Last <= iBottom)
                ' The first two lines enclose the header; its height goes into one set shared by
                ' all margins.
                headers.Add(lines(1) - lines(0))
                For i As Integer = 2 To lines.Count - 1
                    ' A band as high as the header is a row, each of them drawn up to the right edge.
                    If lines(i) - lines(i - 1) = lines(1) - lines(0) Then
                        iRows += 1
                        ' A row band must have its right border drawn at mid height, or the band
                        ' would be open on the right.
                        Assert.True(Dark(xRight, (lines(i) + lines(i - 1)) \ 2))
                    End If
                Next
                ' The end of the centred "page of total" line below the date.
                Dim xEnd As Integer = Enumerable.Range(340, 145).Last(Function(x) Enumerable.Range(iBottom + 31, 15).Any(Function(y) Dark(x, y)))
                ' The last 21 columns of the footer text become a bit string; matching strings
                ' mean every page printed the same page total.
                totals.Add(String.Concat(Enumerable.Range(xEnd - 20, 21).SelectMany(Function(x) Enumerable.Range(iBottom + 28, 20).Select(Function(y) If(Dark(x, y), "1", "0")))))
                page.Dispose()
            Next
            ' Every grid row was printed exactly once, whatever the margin.
            Assert.Equal(list.dgv.Rows.Count, iRows)
            Assert.Single(totals)
        Next
        ' The header height stays the same at every margin.
        Assert.Single(headers)
    End Sub

    <Fact>
    Public Sub PrintPreview_OfTheSelectedRowsPrintsThemAlone()
        SelectRows(1, 4)
        DialogAnswer = DialogResult.Yes
        list.btnPrintPriview.PerformClick()
        Assert.Equal(2, Dialogs.Count)
        ' m_print is read by reflection; with Yes it holds a grid that contains only rows 1 and 4,
        ' in that order.
        Dim print As clsPrint = GetType(ucRecordUsagesList).GetField("m_print", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(list)
        Assert.Equal({list.dgv.Rows(1).Cells(0).Value, list.dgv.Rows(4).Cells(0).Value}, CType(print.DataGridView, DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value).ToArray)
        Assert.Equal(2, print.m_nCount)
    End Sub

    <Fact>
    Public Sub Report_CountsEachActionOfTheListedRows()
        list.btnReport.PerformClick()
        ' m_UserReport is the report form this click created; its list pairs each action's text
        ' with its count.
        Dim report As frmReport = GetType(ucRecordUsagesList).GetField("m_UserReport", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(list)
        Dim counts As Dictionary(Of String, String) = report.lvReport.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text, Function(i) i.SubItems(1).Text)
        
        ' Over the 8 demo rows, the report lists 7 different actions, and gAction(0) occurs twice.
        Assert.Equal("2", counts(ucRecordUsagesList.gAction(0)))
        Assert.Equal("1", counts(ucRecordUsagesList.gAction(10)))
        Assert.Equal(7, counts.Count)

        ' After a filter on the operator's user name only the operator's usage rows count.
        list.dgv.SelectionMode = DataGridViewSelectionMode.CellSelect
        list.dgv.ClearSelection()
        list.dgv.Rows(1).Cells(4).Selected = True
        list.RefreshFilter()
        WaitLoaded()
        list.btnReport.PerformClick()
        report = GetType(ucRecordUsagesList).GetField("m_UserReport", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(list)
        ' After filtering on the operator, only the operator's three actions are listed, once each
        ' and in this order.
        Assert.Equal({"Play 1", "SendTo 1", "Cartable 1"}, report.lvReport.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray)
    End Sub
End Class
