Imports System.ComponentModel
Imports FarsiLibrary.Win
Imports System.Windows.Forms
Imports NorvivexSecurityManager
Imports NorvivexCoDataBaseManagement

Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    Private m_CompanyIds As String = ""
    Private bShowInActiveCard As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Resets the search fields before Load starts the background loads.
        FNewSearch()
    End Sub

    ''' <summary>
    ''' The first and last save and usage dates of the form's first state: the Gregorian pickers'
    ''' Designer values, which the Persian pickers take too.
    ''' </summary>
    Private Shared ReadOnly dtFirst As Date = New Date(1995, 1, 1)
    Private Shared ReadOnly dtLast As Date = New Date(9998, 12, 31)
    Private Shared ReadOnly tsLastTime As TimeSpan = New TimeSpan(23, 59, 59)
    Private Shared ReadOnly pc As New Globalization.PersianCalendar

    ''' <summary>
    ''' The list's conditions that this form did not make (the host's), kept under every search
    ''' when the user chose at the first search to search in them; Nothing until then.
    ''' </summary>
    Private m_sBaseCallInfo As String = Nothing
    Private m_sBasePlayed As String = Nothing

    ''' <summary>
    ''' Puts the form back to its first state, in which it adds no condition: all calls (every
    ''' date, time, length, channel, type and mode), all users, computers and actions, all
    ''' cartables, and no text.
    ''' </summary>
    Private Sub FNewSearch()
        Try
            Me.rbFF.Checked = True
            Me.dFFDFrom.SelectedDateTime = dtFirst
            Me.dFFDTo.SelectedDateTime = dtLast
            Me.dFGDFrom.Value = dtFirst
            Me.dFGDTo.Value = dtLast
            Me.dFTFrom.Value = Me.dFTFrom.Value.Date
            Me.dFTTo.Value = Me.dFTTo.Value.Date.Add(tsLastTime)
            Me.nudFDurationFrom.Value = Me.nudFDurationFrom.Minimum
            Me.nudFDurationTo.Value = Me.nudFDurationTo.Maximum
            Me.nudFRingFrom.Value = Me.nudFRingFrom.Minimum
            Me.nudFRingTo.Value = Me.nudFRingTo.Maximum
            Me.rbFBothCid.Checked = True

            FCheckNodes(Me.tvFCard.Nodes)

            Me.chkFAll.Checked = True
            Me.chkFMissed.Checked = True
            Me.chkFInComming.Checked = True
            Me.chkFOutComming.Checked = True
            Me.rbFTelContains.Checked = True
            Me.txtFPhoneNumber.Text = ""
            Me.txtFSubs.Text = ""
            Me.txtFRef.Text = ""
            Me.rbFContain.Checked = True
            Me.txtFComment.Text = ""
            Me.cmbFStartSaveMode.SelectedIndex = Me.cmbFStartSaveMode.Items.Count - 1
            Me.cmbFEndSaveMode.SelectedIndex = Me.cmbFEndSaveMode.Items.Count - 1

            Me.chkFOnlyFax.Checked = False
            Me.nudFPageFrom.Value = Me.nudFPageFrom.Minimum
            Me.nudFPageTo.Value = Me.nudFPageTo.Maximum
            Me.cmbFProtocol.SelectedIndex = 0

            Me.chkFOnlyCartable.Checked = False
            Me.chkFNoCartable.Checked = False
            Me.chkFLocks.Checked = False
            Me.chkFMarked.Checked = False
            For Each lvi As ListViewItem In Me.lvFCartables.Items
                lvi.Checked = True
            Next
            Me.chkFAllCartables.Checked = True
            chkNoCartables_Click(Me, Nothing)

            Me.rbFCP.Checked = True
            For Each cmb As ComboBox In New ComboBox() {Me.cmbFchPFName, Me.cmbFPchName, Me.cmbFCchName, Me.cmbFCreator, Me.cmbFQ, Me.cmbFSys}
                cmb.SelectedIndex = -1
                cmb.Text = ""
            Next

            Me.chkFAllUsers.Checked = True
            chkFAllUsers_Click(Me, Nothing)
            Me.chkAllActionType.Checked = True
            chkAllActionType_Click(Me, Nothing)
            Me.FromUsageDate.SelectedDateTime = dtFirst
            Me.ToUsageDate.SelectedDateTime = dtLast
            Me.dFromUsageTime.Value = Me.dFromUsageTime.Value.Date
            Me.dToUsageTime.Value = Me.dToUsageTime.Value.Date.Add(tsLastTime)
            Me.nudUsageSumFrom.Value = Me.nudUsageSumFrom.Minimum
            Me.nudUsageSumTo.Value = Me.nudUsageSumTo.Maximum
        Catch ex As Exception
            AddTextLog(ex.Message, "FNewSearch")
        End Try
    End Sub

    ''' <summary>Ticks the nodes and every node under them.</summary>
    Private Sub FCheckNodes(ByVal nodes As TreeNodeCollection)
        For Each n As TreeNode In nodes
            n.Checked = True
            FCheckNodes(n.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' Enables the parts of the form that the user's rights allow, as bwListView_RunWorkerCompleted
    ''' fills the lists: users and computers with records-list access, cartables with cartable
    ''' access, faxes with fax access and contacts with phone book access.
    ''' </summary>
    Private Sub FCheckTab()
        Try
            Dim info As clsUserInfo = ucRecordUsagesList.m_uc.m_UserInfo
            Me.lvFUsers.Enabled = info.bAccessToPRecordsList
            Me.chkFAllUsers.Enabled = info.bAccessToPRecordsList
            Me.cmbFSys.Enabled = info.bAccessToPRecordsList
            Me.gbCartabls.Enabled = info.bAccessToCartables
            Me.gbFax.Enabled = info.bAccessToRFax
            Me.gbContacts.Enabled = info.bAccessToWPhoneBook
        Catch ex As Exception
            AddTextLog(ex.Message, "FCheckTab")
        End Try
    End Sub

    ''' <summary>The Persian date panel is used while its button is chosen, the Gregorian one otherwise.</summary>
    Private Sub rbFF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFF.CheckedChanged, rbFG.CheckedChanged
        Me.pnlFF.Enabled = Me.rbFF.Checked
        Me.pnlFG.Enabled = Me.rbFG.Checked
    End Sub

    Private Sub chkFOnlyFax_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFOnlyFax.CheckedChanged
        Me.pnlFFax.Enabled = Me.chkFOnlyFax.Checked
    End Sub

    ''' <summary>False for a range from 00:00:00 to 23:59:59; only the time of day counts.</summary>
    Private Shared Function FNarrowsDay(ByVal dFrom As DateTimePicker, ByVal dTo As DateTimePicker) As Boolean
        Return dFrom.Value.TimeOfDay > TimeSpan.Zero OrElse dTo.Value.TimeOfDay < tsLastTime
    End Function

    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cards load only when the tree is empty.
        If Me.tvFCard.Nodes.Count = 0 Then
            Try
                ' RunWorkerAsync throws while the worker is busy, hence the IsBusy check.
                If bwRefreshCards.IsBusy = False Then
                    Me.bwRefreshCards.RunWorkerAsync()
                End If
            Catch ex As Exception

            End Try
        End If

        Try
            ' The lists load only while empty, as the cards do: Mono raises Load at every ShowDialog
            ' of the kept form, and a reload would tick every user and cartable again.
            If bwListView.IsBusy = False AndAlso Me.lvFUsers.Items.Count = 0 AndAlso Me.lvFCartables.Items.Count = 0 Then
                bwListView.RunWorkerAsync()
            End If
        Catch ex As Exception

        End Try

        Try
            FCheckTab()

            Try
                Me.rbFTelContains.Checked = True
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tvFCard_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvFCard.AfterLabelEdit
        Try
            ' Only channel nodes, which are the third tree level under server and card, can be
            ' renamed. A server or card label edit is always cancelled.
            If Me.tvFCard.SelectedNode IsNot Nothing AndAlso Me.tvFCard.SelectedNode.Parent IsNot Nothing AndAlso Me.tvFCard.SelectedNode.Parent.Parent IsNot Nothing Then
                ' Label is Nothing when the edit ends with no change, so there is nothing to save.
                If e.Label Is Nothing Then Exit Sub
                Dim ID As Integer = 0
                ' The channel node's Tag holds chid. If the Tag is not an integer or the rename
                ' fails or throws, cancelling puts the old label back.
                If Integer.TryParse(e.Node.Tag, ID) = False OrElse clsChannel.Rename(ID, e.Label) = False Then
                    e.CancelEdit = True
                End If
            Else
                e.CancelEdit = True
            End If
        Catch ex As Exception
            e.CancelEdit = True
            AddTextLog(ex.Message, "tvFCard_AfterLabelEdit")
        End Try
    End Sub

    ''' <summary>
    ''' A right click selects its node, as a left click does, so that cmsF and its items work on
    ''' the node under the mouse; on the button's press, which comes before cmsF opens.
    ''' </summary>
    Private Sub tvFCard_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvFCard.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim n As TreeNode = Me.tvFCard.GetNodeAt(e.X, e.Y)
        If n IsNot Nothing Then Me.tvFCard.SelectedNode = n
    End Sub

    Private Sub cmsF_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsF.Opening
        ' Channel nodes get only Rename, card nodes only the activity items, and server nodes or
        ' no selection get none of them.
        If Me.tvFCard.SelectedNode IsNot Nothing AndAlso Me.tvFCard.SelectedNode.Parent IsNot Nothing AndAlso Me.tvFCard.SelectedNode.Parent.Parent IsNot Nothing Then
            SetInActiveToolStripMenuItem.Visible = False
            SetActiveCardToolStripMenuItem.Visible = False

            tmiRename.Visible = True
            e.Cancel = False
        ElseIf Me.tvFCard.SelectedNode IsNot Nothing AndAlso Me.tvFCard.SelectedNode.Parent IsNot Nothing Then
            tmiRename.Visible = False
            SetInActiveToolStripMenuItem.Visible = True
            SetActiveCardToolStripMenuItem.Visible = True

            e.Cancel = False
        Else
            SetInActiveToolStripMenuItem.Visible = False
            SetActiveCardToolStripMenuItem.Visible = False
            tmiRename.Visible = False
        End If

        ' Only the check mark follows bShowInActiveCard; both branches set the same text.
        If bShowInActiveCard = True Then
            Me.ShowInActiveCardsToolStripMenuItem.Text = "نمایش کارتهای غیر فعال"
            Me.ShowInActiveCardsToolStripMenuItem.Checked = True
        Else
            Me.ShowInActiveCardsToolStripMenuItem.Text = "نمایش کارتهای غیر فعال"
            ShowInActiveCardsToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub tmiRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiRename.Click
        Try
            If Me.tvFCard.SelectedNode IsNot Nothing Then
                Me.tvFCard.SelectedNode.BeginEdit()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub chkFAllUsers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFAllUsers.Click
        Try
            If chkFAllUsers.Checked = False Then Exit Sub

            ' Unchecking the all-users box leaves the user items as they are. Only checking it
            ' selects every item.
            For i As Integer = 0 To Me.lvFUsers.Items.Count - 1
                Me.lvFUsers.Items(i).Checked = True
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub chkAllCartables_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFAllCartables.Click
        Try
            ' Runs whatever the box state is, checking every cartable.
            For i As Integer = 0 To Me.lvFCartables.Items.Count - 1
                Me.lvFCartables.Items(i).Checked = True
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkNoCartables_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFNoCartable.Click
        If Me.chkFNoCartable.Checked Then
            Me.lvFCartables.Enabled = False
            Me.chkFAllCartables.Enabled = False
            Me.chkFOnlyCartable.Enabled = False
            ' Re-applies the only-cartable rule, which may re-enable the list and its all box, so
            ' the next lines disable them again.
            chkOnlyCartable_CheckedChanged(Me, Nothing)
            Me.lvFCartables.Enabled = False
            Me.chkFAllCartables.Enabled = False
        Else
            Me.lvFCartables.Enabled = True
            Me.chkFAllCartables.Enabled = True
            Me.chkFOnlyCartable.Enabled = True
            ' The only-cartable box still decides whether the list is usable once the no-cartable
            ' box is cleared.
            chkOnlyCartable_CheckedChanged(Me, Nothing)
        End If

    End Sub

    Private Sub chkOnlyCartable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFOnlyCartable.CheckedChanged
        If Me.chkFOnlyCartable.Checked = True Then
            Me.lvFCartables.Enabled = True
            Me.chkFAllCartables.Enabled = True
        Else
            Me.lvFCartables.Enabled = False
            Me.chkFAllCartables.Enabled = False
        End If
    End Sub
    Private Sub lvFCartables_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvFCartables.ItemChecked
        Try
            Dim bAny As Boolean = False
            ' With an empty list bAll stays True, so the all-cartables box ends up checked.
            Dim bAll As Boolean = True
            For i As Integer = 0 To Me.lvFCartables.Items.Count - 1
                If Me.lvFCartables.Items(i) IsNot Nothing Then
                    bAny = bAny Or Me.lvFCartables.Items(i).Checked
                    bAll = bAll And Me.lvFCartables.Items(i).Checked
                End If
            Next
            If bAll = False Then
                Me.chkFAllCartables.Checked = False
            Else
                Me.chkFAllCartables.Checked = True

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared by every instance of the form. The background worker writes it, and RefreshCards
    ''' reads it on the UI thread.
    ''' </summary>
    Public Shared tb As DataSet
    Public Sub RefreshCards()
        Try
            ' The rows of Tables(1) make the server level (rsid, servername) and the rows of
            ' Tables(2) make the card level.
            Dim tChannels As DataTable = tb.Tables(0)
            Dim tRecordServers As DataTable = tb.Tables(1)
            Dim tCards As DataTable = tb.Tables(2)

            Dim rsRS() As DataRow = tRecordServers.Select("", "serverName")
            Dim rsC() As DataRow = Nothing
            Dim rsCH() As DataRow = Nothing

            ' Clearing first makes a refresh replace the tree instead of appending to it. The
            ' Nodes(i) indexing below also relies on it.
            tvFCard.Nodes.Clear()


            For i As Integer = 0 To rsRS.Length - 1

                rsC = tCards.Select("RecordServerId = " & rsRS(i)("rsid").ToString, "CardNum")
                ' The index in the key keeps keys distinct when two servers share a name. Image
                ' indexes 0, 1 and 2 mark server, card and channel.
                tvFCard.Nodes.Add(rsRS(i)("servername").ToString & i.ToString, rsRS(i)("servername").ToString, 0)
                tvFCard.Nodes(i).Checked = True
                tvFCard.Nodes(i).Tag = rsRS(i)("rsid")

                For c As Integer = 0 To rsC.Length - 1

                    ' The card label is "Card " plus the number. The activity handlers and
                    ' IsAccessibleChannel strip "CARD" and spaces to get the number back, e.g.
                    ' "Card 3" gives "3".
                    tvFCard.Nodes(i).Nodes.Add(i.ToString & "," & c.ToString, "Card " & rsC(c)(0).ToString, 1)
                    tvFCard.Nodes(i).Nodes(c).Checked = True

                    ' Channels are matched on both server and card number and ordered by channel
                    ' number.
                    rsCH = tChannels.Select("rsid = " & rsRS(i)("rsid").ToString & " and chcardnum = " & rsC(c)(0).ToString, "chchannelnum")
                    For ch As Integer = 0 To rsCH.Length - 1
                        tvFCard.Nodes(i).Nodes(c).Nodes.Add(i.ToString & "," & c.ToString & "," & ch.ToString, rsCH(ch)("chname").ToString, 2)
                        tvFCard.Nodes(i).Nodes(c).Nodes(ch).Tag = rsCH(ch)("chid")
                        tvFCard.Nodes(i).Nodes(c).Nodes(ch).Checked = True
                    Next

                Next

            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns False only when an inactive entry in the user's channel list matches server, card
    ''' and channel. Spaces are ignored and server and card are compared case-insensitively. A
    ''' missing list allows everything, and an error denies.
    ''' </summary>
    Public Function IsAccessibleChannel(ByVal sServerName As String, ByVal sCardNum As String, ByVal sChannelNum As String) As Boolean
        Try
            If ucRecordUsagesList.m_uc.m_UserInfo.arChannels Is Nothing Then
                Return True
            End If

            sCardNum = sCardNum.Replace(" ", "").ToUpper.Replace("CARD", "")
            sChannelNum = sChannelNum.Replace(" ", "")
            sServerName = sServerName.Replace(" ", "").ToUpper
            Dim ch As NorvivexSecurityManager.TChannel

            For i As Integer = 0 To ucRecordUsagesList.m_uc.m_UserInfo.arChannels.Count - 1
                ch = ucRecordUsagesList.m_uc.m_UserInfo.arChannels(i)
                If ch.m_bActive = False Then
                    ch.m_channelnum = ch.m_channelnum.Replace(" ", "")
                    ch.m_nCardNum = ch.m_nCardNum.Replace(" ", "")
                    ch.m_sServer = ch.m_sServer.Replace(" ", "").ToUpper

                    If ch.m_channelnum = sChannelNum AndAlso _
                       sServerName = ch.m_sServer AndAlso _
                       ch.m_nCardNum = sCardNum Then
                        Return False
                    End If
                End If
            Next

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs off the UI thread, so it only fills tb, with the inactive cards too while they are
    ''' shown. The tree is built in RunWorkerCompleted. If AllChannels throws, tb keeps its
    ''' previous value.
    ''' </summary>
    Private Sub bwRefreshCards_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRefreshCards.DoWork
        Try
            Dim obj As New clsUsers
            tb = obj.AllChannels(bShowInActiveCard)
        Catch ex As Exception
            AddTextLog(ex.Message, "bwRefreshCards_DoWork")
        End Try
    End Sub

    Private Sub bwRefreshCards_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRefreshCards.RunWorkerCompleted
        Try
            RefreshCards()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns the showing of inactive cards on or off, as the menu's check mark shows, and reloads
    ''' the cards.
    ''' </summary>
    Private Sub ShowInActiveCardsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowInActiveCardsToolStripMenuItem.Click
        If ShowInActiveCardsToolStripMenuItem.Checked = False Then
            bShowInActiveCard = True
            If bwRefreshCards.IsBusy = False Then
                bwRefreshCards.RunWorkerAsync()
            End If
        Else
            bShowInActiveCard = False
            If bwRefreshCards.IsBusy = False Then
                bwRefreshCards.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub SetInActiveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetInActiveToolStripMenuItem.Click
        Dim ah As New clsArchiveServerHelper
        Try
            ' The menu shows this item only on card nodes, so the parent is the server node. With
            ' no selection the exception is only logged.
            Dim ServerName As String = Me.tvFCard.SelectedNode.Parent.Text
            Dim cardNum As String = Me.tvFCard.SelectedNode.Text.ToUpper.Replace("CARD", "").Replace(" ", "")
            ah.SetCardActivity(ServerName, cardNum, False)
            ' Reloaded, so that the card leaves the tree unless inactive cards are shown.
            If bwRefreshCards.IsBusy = False Then bwRefreshCards.RunWorkerAsync()
        Catch ex As Exception
            AddTextLog(ex.Message, "SetInActiveToolStripMenuItem_Click")
        End Try
    End Sub

    Private Sub SetActiveCardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetActiveCardToolStripMenuItem.Click
        Dim ah As New clsArchiveServerHelper
        Try
            Dim ServerName As String = Me.tvFCard.SelectedNode.Parent.Text
            Dim cardNum As String = Me.tvFCard.SelectedNode.Text.ToUpper.Replace("CARD", "").Replace(" ", "")
            ah.SetCardActivity(ServerName, cardNum, True)
            If bwRefreshCards.IsBusy = False Then bwRefreshCards.RunWorkerAsync()
        Catch ex As Exception
            AddTextLog(ex.Message, "SetActiveCardToolStripMenuItem_Click")
        End Try
    End Sub

    ''' <summary>
    ''' The result order is users, system names, cartables, which RunWorkerCompleted reads by index.
    ''' On failure Result stays Nothing and the lists are left untouched.
    ''' </summary>
    Private Sub bwListView_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwListView.DoWork
        Try
            Dim obj As New clsUsers
            obj.AllAccessibleUsers(ucRecordUsagesList.m_uc.m_UserInfo.iId)
            Dim pl As New clsPlayedLog
            Dim sysNames As String = pl.GetSystemNames
            Dim cartables As String = New clsCartablsVirtualCache().GetCardtabls(ucRecordUsagesList.m_uc)
            e.Result = New Object() {obj.m_Users, sysNames, cartables}
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bwListView_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwListView.RunWorkerCompleted
        Try
            If e.Result IsNot Nothing Then

                Dim objs() As Object = e.Result
                Dim allUsers As clsUsers.clsAllUsers = objs(0)
                Dim sysNames As String = objs(1)
                Dim cartables As String = objs(2)
                Dim sysparts() As String = sysNames.Split("~")
                Dim cartabls() As String = cartables.Split("~")

                ' Users and systems are filled only with records-list access, cartables only with
                ' cartable access.
                If ucRecordUsagesList.m_uc.m_UserInfo.bAccessToPRecordsList = True Then
                    Me.cmbFSys.Items.Clear()
                    Me.lvFUsers.Items.Clear()

                    Dim l As Integer
                    For l = 0 To allUsers.Count - 1
                        Me.lvFUsers.Items.Add(allUsers.Item(l).chName, 3)
                        Me.lvFUsers.Items.Item(Me.lvFUsers.Items.Count - 1).Checked = True
                        ' The user's id, for the search's condition on p.iUserId.
                        Me.lvFUsers.Items.Item(Me.lvFUsers.Items.Count - 1).Tag = allUsers.Item(l).iId
                    Next

                    For s As Integer = 0 To sysparts.Length - 1
                        ' Skips pieces shorter than two characters, such as the empty piece after
                        ' a trailing "~".
                        If sysparts(s).Length < 2 Then Continue For
                        Me.cmbFSys.Items.Add(sysparts(s))
                    Next
                End If
                If ucRecordUsagesList.m_uc.m_UserInfo.bAccessToCartables = True Then
                    ' Checked first because every cartable added below is checked.
                    Me.chkFAllCartables.Checked = True
                    Me.lvFCartables.Items.Clear()

                    Dim parts() As String
                    For p As Integer = 0 To cartabls.Length - 1
                        ' Each entry is "id|name|color". A missing or unknown color leaves the
                        ' default color, and the item is still added.
                        If cartabls(p).Length > 1 Then
                            parts = cartabls(p).Split("|")
                            Dim lt As New ListViewItem(parts(1))
                            lt.Checked = True
                            lt.Tag = parts(0)
                            Try
                                lt.ForeColor = clsSecurityCartabls.GetColor(CStr(parts(2)))
                            Catch ex As Exception

                            End Try
                            Me.lvFCartables.Items.Add(lt)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkAllActionType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllActionType.Click
        Try

            ' Copies the all-actions state onto all ten action boxes.
            Me.chkAArchive.Checked = chkAllActionType.Checked
            Me.chkACartable.Checked = chkAllActionType.Checked
            Me.chkADelete.Checked = chkAllActionType.Checked
            Me.chkAFax.Checked = chkAllActionType.Checked
            Me.chkAFindTarget.Checked = chkAllActionType.Checked
            Me.chkAGPlay.Checked = chkAllActionType.Checked
            Me.chkASendTo.Checked = chkAllActionType.Checked
            Me.chkAUnLock.Checked = chkAllActionType.Checked
            Me.chkAWPlay.Checked = chkAllActionType.Checked
            Me.chkALock.Checked = chkAllActionType.Checked
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkAWPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAWPlay.Click, chkASendTo.Click, chkACartable.Click, chkAArchive.Click, chkAFax.Click, chkAFindTarget.Click, chkALock.Click, chkAUnLock.Click, chkADelete.Click, chkAGPlay.Click
        Try

            ' All is ticked exactly when each of the ten action boxes is.
            Me.chkAllActionType.Checked = chkAArchive.Checked And chkACartable.Checked And chkADelete.Checked And chkAFax.Checked And chkAFindTarget.Checked And _
                chkAGPlay.Checked And chkASendTo.Checked And chkAUnLock.Checked And chkAWPlay.Checked And chkALock.Checked
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnFNewSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFNewSearch.Click
        FNewSearch()
    End Sub

    Private Sub btnFRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFRefresh.Click
        Try
            If bwRefreshContact.IsBusy = False Then
                bwRefreshContact.RunWorkerAsync()
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "btnFRefresh_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Reads from the phone book the first names, family names and company names, and the users
    ''' (Id, NickName) that may have created or own a contact, in that order; on failure Result
    ''' stays Nothing and the lists are left as they are.
    ''' </summary>
    Private Sub bwRefreshContact_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRefreshContact.DoWork
        Try
            Dim ds As New DataSet
            Dim sQueries() As String = {"SELECT DISTINCT chFName FROM PhoneBook WHERE chFName IS NOT NULL ORDER BY chFName", _
                "SELECT DISTINCT chName FROM PhoneBook WHERE (bCompany IS NULL Or bCompany = 0) And chName IS NOT NULL ORDER BY chName", _
                "SELECT DISTINCT chCompanyName FROM PhoneBook WHERE chCompanyName IS NOT NULL ORDER BY chCompanyName", _
                "SELECT iId AS Id, chName AS NickName FROM Users ORDER BY chName", _
                "SELECT iId AS Id, chName AS NickName FROM Users ORDER BY chName"}
            Using conn As New SqlClient.SqlConnection(clsSQLConnection.sConnectionString)
                For Each sQuery As String In sQueries
                    Using da As New SqlClient.SqlDataAdapter(sQuery, conn)
                        da.Fill(ds.Tables.Add())
                    End Using
                Next
            End Using
            e.Result = ds
        Catch ex As Exception
            AddTextLog(ex.Message, "bwRefreshContact_DoWork")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the name lists and binds the creator and ownership lists to their users; the text in
    ''' each box stays, so loading the lists chooses nothing.
    ''' </summary>
    Private Sub bwRefreshContact_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRefreshContact.RunWorkerCompleted
        Try
            If e.Result Is Nothing Then Exit Sub
            Dim ds As DataSet = e.Result
            Dim combos() As ComboBox = {Me.cmbFchPFName, Me.cmbFPchName, Me.cmbFCchName, Me.cmbFCreator, Me.cmbFQ}
            For t As Integer = 0 To combos.Length - 1
                Dim sText As String = combos(t).Text
                If t < 3 Then
                    combos(t).Items.Clear()
                    For Each r As DataRow In ds.Tables(t).Rows
                        combos(t).Items.Add(r(0).ToString)
                    Next
                Else
                    combos(t).DataSource = ds.Tables(t)
                End If
                combos(t).SelectedIndex = -1
                combos(t).Text = sText
            Next
        Catch ex As Exception
            AddTextLog(ex.Message, "bwRefreshContact_RunWorkerCompleted")
        End Try
    End Sub

    ''' <summary>
    ''' Turns the criteria into the usage list's conditions, call-info ones into m_sCallInfoQuery and
    ''' usage ones into m_sPlayedQuery, and closes the form with OK, so that the list searches
    ''' again. Those conditions are text that the list runs later, so values go in inline: texts
    ''' quoted with their quotes doubled, numbers and dates as formatted literals. A criterion in
    ''' its first state (see FNewSearch) adds nothing, and a From after its To finds nothing.
    ''' </summary>
    Private Sub btnFSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFSearch.Click
        Try
            ' At the first search, conditions that the list already holds came from the host: the
            ' user keeps them under every search of this form, or resets them.
            If m_sBaseCallInfo Is Nothing Then
                If ucRecordUsagesList.m_sCallInfoQuery.Length > 2 OrElse ucRecordUsagesList.m_sPlayedQuery.Length > 2 Then
                    If m_resetOrsearch Is Nothing OrElse m_resetOrsearch.IsDisposed Then
                        m_resetOrsearch = New frmResetOrSearch
                    End If
                    Select Case m_resetOrsearch.ShowDialog(Me)
                        Case DialogResult.Yes
                            m_sBaseCallInfo = ucRecordUsagesList.m_sCallInfoQuery
                            m_sBasePlayed = ucRecordUsagesList.m_sPlayedQuery
                        Case DialogResult.No
                            m_sBaseCallInfo = ""
                            m_sBasePlayed = ""
                        Case Else
                            Exit Sub
                    End Select
                Else
                    m_sBaseCallInfo = ""
                    m_sBasePlayed = ""
                End If
            End If

            Dim sCallInfo As String = FCallInfoQuery()
            Dim sPlayed As String = FPlayedQuery()
            If m_sBaseCallInfo.Length > 2 Then sCallInfo = IIf(sCallInfo.Length > 0, "(" & m_sBaseCallInfo & ") And " & sCallInfo, m_sBaseCallInfo)
            If m_sBasePlayed.Length > 2 Then sPlayed = IIf(sPlayed.Length > 0, "(" & m_sBasePlayed & ") And " & sPlayed, m_sBasePlayed)
            ucRecordUsagesList.m_sCallInfoQuery = sCallInfo
            ucRecordUsagesList.m_sPlayedQuery = sPlayed
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            AddTextLog(ex.Message, "btnFSearch_Click")
        End Try
    End Sub

    ''' <summary>
    ''' The call-info conditions on the aliases of the usage list's queries (i = OfflineCallInfo),
    ''' each in parentheses, joined with And; empty when none narrows.
    ''' </summary>
    Private Function FCallInfoQuery() As String
        Dim sQuery As String = ""

        ' Save date, as the yyyyMMdd numbers the calls keep for either calendar.
        If Me.rbFF.Checked Then
            If Me.dFFDFrom.SelectedDateTime > dtFirst OrElse Me.dFFDTo.SelectedDateTime < dtLast Then
                FAddCondition(sQuery, "i.StartSaveDatePersian BETWEEN " & FPersianDate(Me.dFFDFrom.SelectedDateTime).Replace("/", "") & " AND " & FPersianDate(Me.dFFDTo.SelectedDateTime).Replace("/", ""))
            End If
        ElseIf Me.dFGDFrom.Value.Date > dtFirst OrElse Me.dFGDTo.Value.Date < dtLast Then
            FAddCondition(sQuery, "i.StartSaveDataGregorian BETWEEN " & Me.dFGDFrom.Value.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture) & " AND " & Me.dFGDTo.Value.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture))
        End If
        ' Start time of day, as the HHmmss number the calls keep.
        If FNarrowsDay(Me.dFTFrom, Me.dFTTo) Then
            FAddCondition(sQuery, "i.StartSaveTime BETWEEN " & CInt(Me.dFTFrom.Value.ToString("HHmmss", Globalization.CultureInfo.InvariantCulture)) & " AND " & CInt(Me.dFTTo.Value.ToString("HHmmss", Globalization.CultureInfo.InvariantCulture)))
        End If
        FAddRange(sQuery, "i.Duration", Me.nudFDurationFrom, Me.nudFDurationTo)
        FAddRange(sQuery, "i.RingCount", Me.nudFRingFrom, Me.nudFRingTo)
        If Me.rbFDTMF.Checked Then FAddCondition(sQuery, "i.CallerIDType = 1")
        If Me.rbFFSK.Checked Then FAddCondition(sQuery, "i.CallerIDType = 2")

        ' A channel is searched while it, its card and its server are ticked (chid in its Tag).
        Dim sChannels As String = ""
        Dim bAllChannels As Boolean = True
        For Each nServer As TreeNode In Me.tvFCard.Nodes
            For Each nCard As TreeNode In nServer.Nodes
                For Each nChannel As TreeNode In nCard.Nodes
                    If nServer.Checked AndAlso nCard.Checked AndAlso nChannel.Checked Then
                        If sChannels.Length > 0 Then sChannels &= ", "
                        sChannels &= CInt(nChannel.Tag).ToString
                    Else
                        bAllChannels = False
                    End If
                Next
            Next
        Next
        If bAllChannels = False Then FAddIn(sQuery, "i.ChannelId", sChannels)

        ' All calls, or only the ticked types (GetCallType: missed 16, incoming 17, outgoing 32).
        If Me.chkFAll.Checked = False Then
            Dim sTypes As String = ""
            If Me.chkFMissed.Checked Then sTypes &= ", 16"
            If Me.chkFInComming.Checked Then sTypes &= ", 17"
            If Me.chkFOutComming.Checked Then sTypes &= ", 32"
            FAddIn(sQuery, "i.CallType", sTypes.TrimStart(","c, " "c))
        End If
        ' The phone number, extension (subscriber) and reference code are matched as the phone
        ' buttons choose.
        FAddText(sQuery, "i.CallerID", Me.txtFPhoneNumber.Text)
        FAddText(sQuery, "i.CallCenterSubscriber", Me.txtFSubs.Text)
        FAddText(sQuery, "i.Mdc", Me.txtFRef.Text)

        If Me.rbFBlank.Checked Then
            FAddCondition(sQuery, "i.Comment IS NULL Or i.Comment = N''")
        ElseIf Me.rbFNoBlank.Checked Then
            FAddCondition(sQuery, "i.Comment IS NOT NULL And i.Comment <> N''")
        ElseIf Me.txtFComment.Text.Trim.Length > 0 Then
            FAddCondition(sQuery, "CHARINDEX(" & FQuote(Me.txtFComment.Text.Trim) & ", i.Comment) > 0")
        End If
        FAddSaveMode(sQuery, "i.StartSaveMode", Me.cmbFStartSaveMode)
        FAddSaveMode(sQuery, "i.EndSaveMode", Me.cmbFEndSaveMode)

        If Me.chkFOnlyFax.Checked Then
            Dim sFax As String = "Pages BETWEEN " & CInt(Me.nudFPageFrom.Value) & " AND " & CInt(Me.nudFPageTo.Value)
            If Me.cmbFProtocol.Text.Length > 0 AndAlso Me.cmbFProtocol.Text <> Me.cmbFProtocol.Items(0).ToString Then
                sFax &= " And Protocol = " & FQuote(Me.cmbFProtocol.Text)
            End If
            FAddCondition(sQuery, "i.FaxID IN (SELECT FaxID FROM FaxInfo WHERE " & sFax & ")")
        End If

        ' Cartables are kept in SecurityCartablId as "|id|id|", matched whole as CheckQuery does.
        If Me.chkFNoCartable.Checked Then
            FAddCondition(sQuery, "i.SecurityCartablId IS NULL Or REPLACE(i.SecurityCartablId, N'|', N'') = N''")
        ElseIf Me.chkFOnlyCartable.Checked Then
            Dim sCartables As String = ""
            For Each lvi As ListViewItem In Me.lvFCartables.Items
                If lvi.Checked Then
                    If sCartables.Length > 0 Then sCartables &= " Or "
                    sCartables &= "CHARINDEX(N'|" & CInt(lvi.Tag) & "|', N'|' + i.SecurityCartablId + N'|') > 0"
                End If
            Next
            FAddCondition(sQuery, IIf(sCartables.Length > 0, sCartables, "1 = 0"))
        End If
        If Me.chkFLocks.Checked Then FAddCondition(sQuery, "i.PlayLock <> 0")
        ' Marked: the calls marked as played, the mark that the lists show as each row's image.
        If Me.chkFMarked.Checked Then FAddCondition(sQuery, "i.Played <> 0")

        ' Contacts: the phone book entry that a call is linked to.
        Dim sContact As String = ""
        If Me.rbFC.Checked Then FAddCondition(sContact, "bCompany = 1")
        If Me.rbFP.Checked Then FAddCondition(sContact, "bCompany IS NULL Or bCompany = 0")
        If Me.cmbFchPFName.Text.Trim.Length > 0 Then FAddCondition(sContact, "chFName = " & FQuote(Me.cmbFchPFName.Text.Trim))
        If Me.cmbFPchName.Text.Trim.Length > 0 Then FAddCondition(sContact, "(bCompany IS NULL Or bCompany = 0) And chName = " & FQuote(Me.cmbFPchName.Text.Trim))
        If Me.cmbFCchName.Text.Trim.Length > 0 Then FAddCondition(sContact, "chCompanyName = " & FQuote(Me.cmbFCchName.Text.Trim))
        If Me.cmbFCreator.Text.Trim.Length > 0 Then FAddCondition(sContact, "iCreatorId IN (SELECT iId FROM Users WHERE chName = " & FQuote(Me.cmbFCreator.Text.Trim) & ")")
        If Me.cmbFQ.Text.Trim.Length > 0 Then FAddCondition(sContact, "iOwnerId IN (SELECT iId FROM Users WHERE chName = " & FQuote(Me.cmbFQ.Text.Trim) & ")")
        If sContact.Length > 0 Then FAddCondition(sQuery, "i.PhoneBookID IN (SELECT ID FROM PhoneBook WHERE " & sContact & ")")
        Return sQuery
    End Function

    ''' <summary>
    ''' The usage conditions on the usage row (p = PlayedLog), each in parentheses, joined with
    ''' And; empty when none narrows.
    ''' </summary>
    Private Function FPlayedQuery() As String
        Dim sQuery As String = ""

        ' Users: only the ticked ones, unless all are (the list is empty without the right).
        Dim sUsers As String = ""
        Dim bAllUsers As Boolean = True
        For Each lvi As ListViewItem In Me.lvFUsers.Items
            If lvi.Checked Then
                If sUsers.Length > 0 Then sUsers &= ", "
                sUsers &= CInt(lvi.Tag).ToString
            Else
                bAllUsers = False
            End If
        Next
        If bAllUsers = False Then FAddIn(sQuery, "p.iUserId", sUsers)
        If Me.cmbFSys.Text.Trim.Length > 0 Then FAddCondition(sQuery, "p.chSystemUserName = " & FQuote(Me.cmbFSys.Text.Trim))

        ' Action types (clsPlayedLog.CallInfoActionType): a play with the editor is GPlay, or a
        ' Play that bProfPlay marks. Properties (6) has no box, so it is found only with all ten.
        If Me.chkAllActionType.Checked = False Then
            Dim sTypes As String = ""
            Dim boxes() As CheckBox = {Me.chkASendTo, Me.chkACartable, Me.chkAArchive, Me.chkAFax, Me.chkAFindTarget, Me.chkALock, Me.chkAUnLock, Me.chkADelete}
            Dim types() As clsPlayedLog.CallInfoActionType = {clsPlayedLog.CallInfoActionType.SendeTo, clsPlayedLog.CallInfoActionType.Cartable, clsPlayedLog.CallInfoActionType.Archive, clsPlayedLog.CallInfoActionType.ViewFax, _
                clsPlayedLog.CallInfoActionType.Find, clsPlayedLog.CallInfoActionType.Locking, clsPlayedLog.CallInfoActionType.UnLock, clsPlayedLog.CallInfoActionType.Delete}
            For i As Integer = 0 To boxes.Length - 1
                If boxes(i).Checked Then sTypes &= ", " & CInt(types(i)).ToString
            Next
            Dim sActions As String = ""
            If sTypes.Length > 0 Then sActions = "p.iType IN (" & sTypes.Substring(2) & ")"
            If Me.chkAWPlay.Checked Then sActions &= IIf(sActions.Length > 0, " Or ", "") & "(p.iType = 0 And (p.bProfPlay IS NULL Or p.bProfPlay = 0))"
            If Me.chkAGPlay.Checked Then sActions &= IIf(sActions.Length > 0, " Or ", "") & "p.iType = 10 Or (p.iType = 0 And p.bProfPlay = 1)"
            FAddCondition(sQuery, IIf(sActions.Length > 0, sActions, "1 = 0"))
        End If

        ' Usage date and time, as the texts the usage row keeps ('yyyy/MM/dd' Persian, 'HH:mm:ss').
        If Me.FromUsageDate.SelectedDateTime > dtFirst OrElse Me.ToUsageDate.SelectedDateTime < dtLast Then
            FAddCondition(sQuery, "p.chDateP BETWEEN N'" & FPersianDate(Me.FromUsageDate.SelectedDateTime) & "' AND N'" & FPersianDate(Me.ToUsageDate.SelectedDateTime) & "'")
        End If
        If FNarrowsDay(Me.dFromUsageTime, Me.dToUsageTime) Then
            FAddCondition(sQuery, "p.chTime BETWEEN N'" & Me.dFromUsageTime.Value.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "' AND N'" & Me.dToUsageTime.Value.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'")
        End If
        ' Summed usage time: the users whose usages add up, over the lengths of the calls they
        ' used, to a total within the range.
        If Me.nudUsageSumFrom.Value > Me.nudUsageSumFrom.Minimum OrElse Me.nudUsageSumTo.Value < Me.nudUsageSumTo.Maximum Then
            FAddCondition(sQuery, "p.iUserId IN (SELECT pu.iUserId FROM PlayedLog pu INNER JOIN OfflineCallInfo iu ON pu.CallId = iu.CallId GROUP BY pu.iUserId HAVING SUM(iu.Duration) BETWEEN " & _
                CInt(Me.nudUsageSumFrom.Value) & " AND " & CInt(Me.nudUsageSumTo.Value) & ")")
        End If
        Return sQuery
    End Function

    ''' <summary>Adds a condition, in parentheses, with And after those before it.</summary>
    Private Shared Sub FAddCondition(ByRef sQuery As String, ByVal sCondition As String)
        If sQuery.Length > 0 Then sQuery &= " And "
        sQuery &= "(" & sCondition & ")"
    End Sub

    ''' <summary>Column IN the comma-separated values; none finds nothing.</summary>
    Private Shared Sub FAddIn(ByRef sQuery As String, ByVal sColumn As String, ByVal sValues As String)
        FAddCondition(sQuery, IIf(sValues.Length > 0, sColumn & " IN (" & sValues & ")", "1 = 0"))
    End Sub

    ''' <summary>Column BETWEEN the two boxes, unless they hold their Minimum and Maximum.</summary>
    Private Shared Sub FAddRange(ByRef sQuery As String, ByVal sColumn As String, ByVal nudFrom As NumericUpDown, ByVal nudTo As NumericUpDown)
        If nudFrom.Value > nudFrom.Minimum OrElse nudTo.Value < nudTo.Maximum Then
            FAddCondition(sQuery, sColumn & " BETWEEN " & CInt(nudFrom.Value) & " AND " & CInt(nudTo.Value))
        End If
    End Sub

    ''' <summary>
    ''' A text starting, containing or equal to the box's text, as the phone buttons choose;
    ''' nothing for an empty box. CHARINDEX keeps % and _ in the text plain.
    ''' </summary>
    Private Sub FAddText(ByRef sQuery As String, ByVal sColumn As String, ByVal sText As String)
        sText = sText.Trim
        If sText.Length = 0 Then Exit Sub
        If Me.rbFTelStartWith.Checked Then
            FAddCondition(sQuery, "CHARINDEX(" & FQuote(sText) & ", " & sColumn & ") = 1")
        ElseIf Me.rbFTelContains.Checked Then
            FAddCondition(sQuery, "CHARINDEX(" & FQuote(sText) & ", " & sColumn & ") > 0")
        Else
            FAddCondition(sQuery, sColumn & " = " & FQuote(sText))
        End If
    End Sub

    ''' <summary>
    ''' The save mode the box names: item i is the flag 2^i (GetSaveMode), UNKNOWN any other
    ''' value; All, the last item, or an empty box adds nothing.
    ''' </summary>
    Private Shared Sub FAddSaveMode(ByRef sQuery As String, ByVal sColumn As String, ByVal cmb As ComboBox)
        Dim i As Integer = cmb.Items.IndexOf(cmb.Text)
        If i < 0 OrElse i = cmb.Items.Count - 1 Then Exit Sub
        If cmb.Items(i).ToString = "UNKNOWN" Then
            FAddCondition(sQuery, sColumn & " IS NULL Or " & sColumn & " NOT IN (1, 2, 4, 8, 16, 32, 64)")
        Else
            FAddCondition(sQuery, sColumn & " = " & (1 << i).ToString)
        End If
    End Sub

    ''' <summary>A text as a T-SQL Unicode literal, its quotes doubled: O'Neil gives N'O''Neil'.</summary>
    Private Shared Function FQuote(ByVal sText As String) As String
        Return "N'" & sText.Replace("'", "''") & "'"
    End Function

    ''' <summary>The Persian yyyy/MM/dd of a date, e.g. 2026/12/01 gives 1405/09/10.</summary>
    Private Shared Function FPersianDate(ByVal dt As Date) As String
        Return pc.GetYear(dt).ToString("0000") & "/" & pc.GetMonth(dt).ToString("00") & "/" & pc.GetDayOfMonth(dt).ToString("00")
    End Function
End Class
