' The search form: frmSearch over the usage report, as the program joins them. Each test sets criteria
' on the form's controls, searches through the list's Search button and checks the rows that the list
' then shows.
Imports System.Reflection
Imports MitaVo

''' <summary>
''' xUnit builds a new instance for each Fact and disposes it afterwards, so every test starts from
''' a freshly reset database and newly opened forms.
''' </summary>
Public Class SearchTests
    Implements IDisposable

    Private frm As frmUsageReport
    Private list As ucRecordUsagesList
    ''' <summary>
    ''' The list's own private search form, read by reflection, so the criteria the tests set are
    ''' the ones the list reads when it searches.
    ''' </summary>
    Private srch As frmSearch

    Public Sub New()
        ' The database is reset before the report loads, so the row and call counts asserted below
        ' always come from the same data.
        ResetDatabase()
        frm = New frmUsageReport
        frm.Init(Conn, 1, "admin", "", "")
        list = frm.UcRecordUsagesList1
        frm.Show()
        ' The list's worker must be idle before its Search button is clicked, or the click would
        ' race the initial load.
        WaitLoaded()
        ' The list's own form, made and shown by its Search button (the dialog timer closes it), then
        ' left open for the criteria that each test sets.
        list.btnSearch.PerformClick()
        ' m_Search is not public; the instance read here is the one the list shows again on each
        ' later click of its button.
        srch = GetType(ucRecordUsagesList).GetField("m_Search", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(list)
        ' Tree, users list and both workers must be settled before the tests read nodes and items
        ' directly.
        WaitUntil(Function() srch.tvFCard.Nodes.Count > 0 AndAlso srch.lvFUsers.Items.Count > 0 AndAlso Not srch.bwRefreshCards.IsBusy AndAlso Not srch.bwListView.IsBusy)
        ' Hooked only after the first click, so that first show is closed by the dialog timer
        ' rather than answered with a search.
        AddHandler srch.VisibleChanged, AddressOf ClickSearchWhenShown
        ' A modeless show keeps the controls live, so tests can set criteria between searches.
        srch.Show()
        ' Captions recorded during setup are dropped, so a test's Dialogs assertions see only its
        ' own dialogs.
        Dialogs.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' All three workers, including the contact worker, must finish before disposal, so that no
        ' completion handler touches disposed controls.
        WaitUntil(Function() Not srch.bwRefreshCards.IsBusy AndAlso Not srch.bwListView.IsBusy AndAlso Not srch.bwRefreshContact.IsBusy)
        srch.Dispose()
        frm.Close()
        frm.Dispose()
    End Sub

    Private Sub WaitLoaded()
        ' Used after every search: the grid is visible and its worker idle only once the new rows
        ' are in.
        WaitUntil(Function() list.dgv.Visible AndAlso Not list.bw.IsBusy)
    End Sub

    ''' <summary>Searches as the user does: the list's Search button shows the form, whose own Search
    ''' button answers it; the list then searches again on OK.</summary>
    Private Sub Search()
        ' ClickSearchWhenShown may overwrite DialogAnswer with the form's own result; saving and
        ' restoring it keeps the test's chosen answer for later searches.
        Dim answer As DialogResult = DialogAnswer
        ' In WinForms, ShowDialog throws on a form that is already visible, so the form is hidden
        ' before the list shows it modally.
        srch.Hide()
        list.btnSearch.PerformClick()
        DialogAnswer = answer
        ' The form's own show is recorded under its caption; removing it leaves only other
        ' dialogs, such as the reset-or-search question.
        Dialogs.RemoveAll(Function(s) s = srch.Text)
        WaitLoaded()
        ' Restores the modeless state the constructor left, so the next criteria are set on
        ' visible controls.
        srch.Show()
    End Sub

    ''' <summary>Clicks Search on the form as soon as the list shows it. Should the dialog timer come
    ''' before the form has closed, it gives the form's own answer (and its caption is not kept).</summary>
    Private Sub ClickSearchWhenShown(ByVal sender As Object, ByVal e As EventArgs)
        ' The modeless Show calls and the Hide in Search also raise VisibleChanged; only the
        ' list's modal show should be answered.
        If Not (srch.Modal AndAlso srch.Visible) Then Exit Sub
        ' Goes through OnClick, so the button's click handler runs exactly as for a user click.
        UserClick(srch.btnFSearch)
        ' None means the click did not close the form, and the test's own answer is kept for the
        ' timer.
        If srch.DialogResult <> DialogResult.None Then DialogAnswer = srch.DialogResult
    End Sub

    ''' <summary>The listed calls, by the last digit of their id, e.g. "1,3".</summary>
    Private Function Calls() As String
        ' Takes the last character of column 0 for each row, removes duplicates and sorts; rows
        ' whose ids end in 3, 1 and 3 give "1,3", so several usage rows of one call count once.
        Return String.Join(",", list.dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString.Last()).Distinct().OrderBy(Function(c) c))
    End Function

    ''' <summary>Clicks a control as the user does (a check box toggles first).</summary>
    Private Shared Sub UserClick(ByVal c As Control)
        ' Protected OnClick is invoked by reflection; for an auto-check CheckBox it toggles
        ' Checked before raising Click, so the handlers see the new state.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Function Channel(ByVal sName As String) As TreeNode
        ' Looks through the channels under every card of the first server node; First throws if no
        ' channel has that exact text.
        Return srch.tvFCard.Nodes(0).Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).First(Function(n) n.Text = sName)
    End Function

    <Fact>
    Public Sub BtnSearch_OpensTheFormWithTreeUsersComputersAndCartables()
        Assert.Equal("Server1", srch.tvFCard.Nodes(0).Text)
        Assert.Equal({"Card 1", "Card 2"}, srch.tvFCard.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        Assert.Equal({"Reception", "Sales"}, srch.tvFCard.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        Assert.Equal({"admin", "operator"}, srch.lvFUsers.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        ' Sorted before comparing, as the combo's own order is not part of the check.
        Assert.Equal({"DESK1", "DESK2"}, srch.cmbFSys.Items.Cast(Of String).OrderBy(Function(s) s).ToArray())
        Assert.Equal({"Sales", "Support"}, srch.lvFCartables.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        ' Opening the form sets no condition on either shared query string.
        Assert.Equal("", ucRecordUsagesList.m_sCallInfoQuery & ucRecordUsagesList.m_sPlayedQuery)
    End Sub

    <Fact>
    Public Sub UserAndActionType_ListOnlyThoseUsageRows()
        ' Unticks admin; the two clicks turn the all-actions box off and send-to on.
        srch.lvFUsers.Items(0).Checked = False
        UserClick(srch.chkAllActionType)
        UserClick(srch.chkASendTo)
        Assert.False(srch.chkAllActionType.Checked)
        Search()
        Assert.Equal(1, list.dgv.Rows.Count)
        Assert.Equal("operator", list.dgv.Rows(0).Cells(4).Value)
        Assert.Equal(1, CInt(list.dgv.Rows(0).Cells(12).Value))
        ' Ticked users become an id list (operator is 2) and send-to becomes type 1; each group is
        ' parenthesized and joined with And.
        Assert.Equal("(p.iUserId IN (2)) And (p.iType IN (1))", ucRecordUsagesList.m_sPlayedQuery)
    End Sub

    <Fact>
    Public Sub PlayTypes_SplitOnTheEditorFlag()
        UserClick(srch.chkAllActionType)
        UserClick(srch.chkAGPlay)
        Search()
        ' The GPlay row and none of the simple plays (iType 0, bProfPlay false).
        Assert.Equal(1, list.dgv.Rows.Count)
        Assert.Equal(10, CInt(list.dgv.Rows(0).Cells(12).Value))
        ' Ticking WPlay and unticking GPlay leaves only simple plays, found on calls 1 and 3.
        UserClick(srch.chkAWPlay)
        UserClick(srch.chkAGPlay)
        Search()
        Assert.Equal("1,3", Calls())
    End Sub

    <Fact>
    Public Sub PersianDateRange_NarrowsTheCalls()
        srch.dFFDFrom.SelectedDateTime = New Date(2026, 12, 2)
        srch.dFFDTo.SelectedDateTime = New Date(2026, 12, 3)
        Search()
        ' Only calls 2 and 3 fall in the range, with five usage rows between them.
        Assert.Equal("2,3", Calls())
        Assert.Equal(5, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub PhoneNumberContains_NarrowsTheCalls()
        ' Contains is the default phone-matching mode.
        Assert.True(srch.rbFTelContains.Checked)
        srch.txtFPhoneNumber.Text = "1234"
        Search()
        Assert.Equal("2", Calls())
        ' Call 2's number contains "1234" but does not start with it; "0912" is its prefix, so
        ' starts-with finds it again.
        srch.rbFTelStartWith.Checked = True
        Search()
        Assert.Equal(0, list.dgv.Rows.Count)
        srch.txtFPhoneNumber.Text = "0912"
        Search()
        Assert.Equal("2", Calls())
    End Sub

    <Fact>
    Public Sub UntickedChannel_DropsItsCalls()
        ' Unticking Reception drops call 1; with it ticked again, unticking card 2 drops call 3,
        ' so call 3 lies on one of card 2's channels.
        Channel("Reception").Checked = False
        Search()
        Assert.Equal("2,3", Calls())
        Channel("Reception").Checked = True
        srch.tvFCard.Nodes(0).Nodes(1).Checked = False
        Search()
        Assert.Equal("1,2", Calls())
    End Sub

    <Fact>
    Public Sub NewSearch_RestoresEverything()
        Channel("Sales").Checked = False
        srch.lvFUsers.Items(1).Checked = False
        UserClick(srch.chkADelete)
        srch.txtFPhoneNumber.Text = "0"
        srch.rbFG.Checked = True
        srch.chkFOnlyFax.Checked = True
        srch.chkFOnlyCartable.Checked = True
        ' Criteria that together leave no row, so the reset below has something to undo.
        srch.cmbFStartSaveMode.SelectedIndex = 0
        Search()
        Assert.Equal(0, list.dgv.Rows.Count)
        ' New search restores the defaults: every item ticked, Persian dates chosen, and the
        ' Gregorian, fax and cartable controls disabled.
        srch.btnFNewSearch.PerformClick()
        Assert.True(Channel("Sales").Checked AndAlso srch.lvFUsers.Items(1).Checked AndAlso srch.chkAllActionType.Checked AndAlso srch.rbFF.Checked)
        Assert.True(srch.pnlFF.Enabled AndAlso Not srch.pnlFG.Enabled AndAlso Not srch.pnlFFax.Enabled AndAlso Not srch.lvFCartables.Enabled)
        Assert.Equal("", srch.txtFPhoneNumber.Text)
        Search()
        Assert.Equal("", ucRecordUsagesList.m_sCallInfoQuery & ucRecordUsagesList.m_sPlayedQuery)
        ' With both conditions empty, all 8 usage rows show again.
        Assert.Equal(8, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub GregorianDateStartTimeDurationAndRing_NarrowTheCalls()
        ' Switches to the Gregorian pickers; the start time keeps its date part and only moves to
        ' 10:00.
        srch.rbFG.Checked = True
        srch.dFGDFrom.Value = New Date(2026, 12, 1)
        srch.dFGDTo.Value = New Date(2026, 12, 3)
        srch.dFTFrom.Value = srch.dFTFrom.Value.Date.AddHours(10)
        Search()
        Assert.Equal("2,3", Calls())
        srch.nudFRingFrom.Value = 1
        Search()
        Assert.Equal("3", Calls())
        ' The ring bound goes back to its minimum, so only the duration bound filters next.
        srch.nudFRingFrom.Value = srch.nudFRingFrom.Minimum
        srch.nudFDurationFrom.Value = 100
        Search()
        Assert.Equal("2", Calls())
    End Sub

    <Fact>
    Public Sub CallTypeCidTypeSaveModesSubscriberAndComment_NarrowTheCalls()
        srch.chkFAll.Checked = False
        ' With all and missed unticked, only the other call types remain.
        srch.chkFMissed.Checked = False
        Search()
        Assert.Equal("1,2", Calls())
        srch.rbFFSK.Checked = True
        Search()
        Assert.Equal("2", Calls())
        srch.rbFBothCid.Checked = True
        srch.chkFAll.Checked = True
        srch.cmbFStartSaveMode.Text = "Ring"
        Search()
        Assert.Equal("1,3", Calls())
        srch.cmbFEndSaveMode.Text = "Ring"
        Search()
        Assert.Equal("3", Calls())
        srch.btnFNewSearch.PerformClick()
        ' With precise matching, "10" alone finds nothing while the full "102" finds call 2.
        srch.rbFTelPrecise.Checked = True
        srch.txtFSubs.Text = "10"
        Search()
        Assert.Equal(0, list.dgv.Rows.Count)
        srch.txtFSubs.Text = "102"
        Search()
        Assert.Equal("2", Calls())
        srch.txtFSubs.Text = ""
        srch.rbFNoBlank.Checked = True
        Search()
        Assert.Equal("1", Calls())
        srch.rbFContain.Checked = True
        ' The comment text holds a single quote; the search still ends with no rows and records no
        ' dialog.
        srch.txtFComment.Text = "it's"
        Search()
        Assert.Equal(0, list.dgv.Rows.Count)
        Assert.Empty(Dialogs)
    End Sub

    <Fact>
    Public Sub CartablesLocksAndMarks_NarrowTheCalls()
        ' Cartable-only enables the cartable list, and unticking one cartable clears the
        ' all-cartables box.
        UserClick(srch.chkFOnlyCartable)
        Assert.True(srch.lvFCartables.Enabled)
        srch.lvFCartables.Items(0).Checked = False
        Assert.False(srch.chkFAllCartables.Checked)
        Search()
        Assert.Equal("2,3", Calls())
        ' No-cartable disables the list and both cartable boxes, and no listed call matches it.
        UserClick(srch.chkFNoCartable)
        Assert.False(srch.lvFCartables.Enabled OrElse srch.chkFAllCartables.Enabled OrElse srch.chkFOnlyCartable.Enabled)
        Search()
        Assert.Equal(0, list.dgv.Rows.Count)
        ' Both boxes are clicked off again before marks and locks are tested.
        UserClick(srch.chkFNoCartable)
        UserClick(srch.chkFOnlyCartable)
        srch.chkFMarked.Checked = True
        Search()
        Assert.Equal("1,2", Calls())
        srch.chkFLocks.Checked = True
        Search()
        Assert.Equal("2", Calls())
    End Sub

    <Fact>
    Public Sub FaxPagesAndProtocol_NarrowTheCalls()
        ' Adds a usage row of type 4 for call 8, so call 8 can appear in the list at all.
        Scalar("INSERT INTO PlayedLog (CallId, chSystemUserName, chUserName, iUserId, chDateP, chDateG, chTime, bProfPlay, iType) VALUES ('c0000000-0000-0000-0000-000000000008', 'DESK1', 'admin', 1, '1405/09/24', '2026/12/15', '09:00:00', 0, 4)")
        srch.chkFOnlyFax.Checked = True
        Assert.True(srch.pnlFFax.Enabled)
        srch.cmbFProtocol.Text = "V.17 @14400"
        ' Call 8 passes a lower page bound of 2 but not 3, so the bound is applied to its page
        ' count.
        srch.nudFPageFrom.Value = 2
        Search()
        Assert.Equal("8", Calls())
        srch.nudFPageFrom.Value = 3
        Search()
        Assert.Equal(0, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub Contacts_LoadFromThePhoneBookAndNarrowTheCalls()
        srch.btnFRefresh.PerformClick()
        ' Refresh loads the contacts on a worker; the combo is read only after it fills and the
        ' worker stops.
        WaitUntil(Function() srch.cmbFCchName.Items.Count > 0 AndAlso Not srch.bwRefreshContact.IsBusy)
        Assert.Equal({"Pars Trading"}, srch.cmbFCchName.Items.Cast(Of String).ToArray())
        Assert.Equal("", srch.cmbFCreator.Text & srch.cmbFQ.Text)
        srch.cmbFCchName.Text = "Pars Trading"
        Search()
        Assert.Equal("1,2", Calls())
        srch.rbFP.Checked = True
        Search()
        Assert.Equal("2", Calls())
        srch.cmbFCchName.Text = ""
        srch.cmbFQ.Text = "operator"
        Search()
        Assert.Equal("2,3", Calls())
    End Sub

    <Fact>
    Public Sub ComputerUsageDateTimeAndSummedTime_NarrowTheUsageRows()
        srch.cmbFSys.Text = "DESK2"
        Search()
        Assert.Equal(3, list.dgv.Rows.Count)
        srch.cmbFSys.Text = ""
        srch.FromUsageDate.SelectedDateTime = New Date(2026, 12, 12)
        srch.ToUsageDate.SelectedDateTime = New Date(2026, 12, 13)
        srch.dFromUsageTime.Value = srch.dFromUsageTime.Value.Date.AddHours(10)
        Search()
        ' 1405/09/21 and 22 from 10:00: the operator's send and play and the admin's lock.
        Assert.Equal(3, list.dgv.Rows.Count)
        srch.btnFNewSearch.PerformClick()
        ' The operator's usages add up to 65 + 0 + 65 seconds, the admin's to 425.
        srch.nudUsageSumTo.Value = 200
        Search()
        Assert.True(list.dgv.Rows.Cast(Of DataGridViewRow).All(Function(r) r.Cells(4).Value = "operator"))
        Assert.Equal(3, list.dgv.Rows.Count)
    End Sub

    <Fact>
    Public Sub ChannelRename_InTheTreeRenamesItInTheDatabase()
        srch.tvFCard.SelectedNode = Channel("Reception")
        Dim e As New NodeLabelEditEventArgs(srch.tvFCard.SelectedNode, "Front desk")
        ' Raises the edit by reflection as the tree would after a label edit; the handler stores
        ' the new name and leaves CancelEdit false when it accepts it.
        GetType(TreeView).GetMethod("OnAfterLabelEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(srch.tvFCard, New Object() {e})
        Assert.False(e.CancelEdit)
        Assert.Equal("Front desk", Scalar("SELECT name FROM OfflineChannel WHERE ChannelId = 1"))
    End Sub

    ''' <summary>Opens cmsF on the node, as a right click does, and clicks the item.</summary>
    Private Sub MenuClick(ByVal node As TreeNode, ByVal item As ToolStripMenuItem)
        srch.tvFCard.SelectedNode = node
        ' Shown over the tree with the node selected, so the menu sets which items it offers for
        ' that node.
        srch.cmsF.Show(srch.tvFCard, New Point(5, 5))
        Assert.True(item.Visible)
        item.PerformClick()
        ' Closed so the next MenuClick opens the menu afresh for its node.
        srch.cmsF.Close()
    End Sub

    <Fact>
    Public Sub CardActivity_InactiveCardLeavesTheTreeUntilInactiveCardsAreShown()
        ' Making card 2 inactive stores it and refreshes the tree on a worker, after which only
        ' one card node remains.
        MenuClick(srch.tvFCard.Nodes(0).Nodes(1), srch.SetInActiveToolStripMenuItem)
        Assert.False(CBool(Scalar("SELECT Active FROM OfflineCard WHERE CardId = 2")))
        WaitUntil(Function() Not srch.bwRefreshCards.IsBusy AndAlso srch.tvFCard.Nodes(0).Nodes.Count = 1)
        ' Showing inactive cards brings card 2 back, so it can be made active again.
        MenuClick(srch.tvFCard.Nodes(0), srch.ShowInActiveCardsToolStripMenuItem)
        WaitUntil(Function() Not srch.bwRefreshCards.IsBusy AndAlso srch.tvFCard.Nodes(0).Nodes.Count = 2)
        MenuClick(srch.tvFCard.Nodes(0).Nodes(1), srch.SetActiveCardToolStripMenuItem)
        WaitUntil(Function() Not srch.bwRefreshCards.IsBusy)
        Assert.True(CBool(Scalar("SELECT Active FROM OfflineCard WHERE CardId = 2")))
    End Sub

    <Fact>
    Public Sub HostConditions_AreKeptOrResetAsTheUserChooses()
        ' Set directly on the shared field, as a host sets a condition before the list searches.
        ucRecordUsagesList.m_sCallInfoQuery = "i.CallerID = N'02188001122'"
        srch.txtFSubs.Text = "10"
        Search()
        ' The reset-or-search question was closed unanswered: no search, the host's condition stays.
        Assert.Contains("Reset or search", Dialogs)
        Assert.Equal("i.CallerID = N'02188001122'", ucRecordUsagesList.m_sCallInfoQuery)
        ' Search in the list: the host's condition stays under this and every later search.
        DialogAnswer = DialogResult.Yes
        Search()
        Assert.Equal("(i.CallerID = N'02188001122') And (CHARINDEX(N'10', i.CallCenterSubscriber) > 0)", ucRecordUsagesList.m_sCallInfoQuery)
        Assert.Equal("1", Calls())
        ' Cleared so the next assertion shows whether the question is asked again.
        Dialogs.Clear()
        srch.txtFSubs.Text = ""
        Search()
        Assert.Empty(Dialogs)
        ' Once the subscriber text is empty, the condition falls back to the host's alone.
        Assert.Equal("i.CallerID = N'02188001122'", ucRecordUsagesList.m_sCallInfoQuery)
    End Sub
End Class
