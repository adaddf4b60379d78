' Handles the actions offered on a grid of call records: a context menu whose items are shown or
' hidden by the user's rights and the selected row, the handlers behind those items, and paging
' buttons that move m_iStart and reload through RefreshData. In cartable-only mode, each row's
' pipe-delimited cartable list in cell 45 is matched against the user's cartable rights by
' IsAccessibaleInCartables and IsCartableAccessibale before a play, copy, unlock or delete acts on
' that row. Most row actions first write a log entry through AddDBLog, which also sets the call's
' PlayedCount. Only after that do they change the database, the grid or files. When a handler
' fails, the error is written to the text log or shown in a message box, and nothing is rethrown.
Imports System.IO
Imports NorvivexSecurityManager
Imports Norvivex4CartableManagement
Imports NorvivexCoDataBaseManagement

Partial Public Class ucRecordUsagesList
    Inherits System.Windows.Forms.UserControl

#Region "Feilds"

#End Region

#Region "Security Accessibility feilds"
    ''' <summary>
    ''' Returns True when any of the user's cartables whose id appears in the given list grants the
    ''' requested right: Delete checks m_bDelete, Play checks m_bPlay and Write checks m_bEdit. Any
    ''' other action never grants. Ids are matched with a pipe on each side after spaces are
    ''' removed, so "|3|7|" matches cartable 7 but not 17. A value with no pipe at all, such as "7",
    ''' is wrapped into "|7|" so a single id still matches. A value that already holds a pipe is
    ''' used as it stands.
    ''' </summary>
    Private Function IsCartableAccessibale(ByVal oCartable As String, ByVal action As enmAction) As Boolean
        Try
            oCartable = oCartable.Replace(" ", "")
            If Not oCartable.Contains("|") Then
                oCartable = "|" + oCartable + "|"
            End If

            ' A user without a cartable list is denied every action, even when the row lists
            ' cartables.
            If m_uc.m_UserInfo.arCartabls Is Nothing Then
                Return False
            End If
            ' The first matching cartable that grants the right ends the search. A matching
            ' cartable that lacks the right does not deny; the loop goes on to the next one.
            For i As Integer = 0 To m_uc.m_UserInfo.arCartabls.Count - 1
                If oCartable.Contains("|" + m_uc.m_UserInfo.arCartabls.Item(i).m_sId.ToString + "|") Then
                    Select Case action
                        Case enmAction.Delete
                            If m_uc.m_UserInfo.arCartabls.Item(i).m_bDelete = True Then
                                Return True
                            End If
                        Case enmAction.Play
                            If m_uc.m_UserInfo.arCartabls.Item(i).m_bPlay = True Then
                                Return True
                            End If
                        Case enmAction.Write
                            If m_uc.m_UserInfo.arCartabls.Item(i).m_bEdit = True Then
                                Return True
                            End If
                    End Select
                End If
            Next
            Return False
        Catch ex As Exception
            AddTextLog(ex.Message, "IsAccessedToPlayInCartables")
        End Try
        ' Any exception, such as a null list string, is logged and treated as no access.
        Return False
    End Function

    ''' <summary>
    ''' Reads the cartable list of one grid row and checks it for the action. The row is given as
    ''' its index in string form and turned back with CInt, so it must be a numeric string naming a
    ''' row of dgv. A DBNull cell means the call lists no cartable, and it is denied.
    ''' </summary>
    Private Function IsAccessibaleInCartables(ByVal iRowIndex As String, ByVal action As enmAction) As Boolean
        Try
            Dim oCartables As Object
            ' Cell 45 holds the row's pipe-delimited cartable ids.
            oCartables = dgv.Rows.Item(CInt(iRowIndex)).Cells(45).Value
            If IsDBNull(oCartables) Then
                Return False
            End If

            Return IsCartableAccessibale(CStr(oCartables), action)

        Catch ex As Exception
            AddTextLog(ex.Message, "IsAccessedToPlayInCartables")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Builds one SQL query that selects the CallId of every selected row the user may play, and
    ''' hands it to the embedded media player. The Enabled check stops the handler when
    ''' cmsMain_Opening has disabled this item.
    ''' </summary>
    Private Sub btnWPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWPlay.Click
        Try
            If Me.btnWPlay.Enabled = False Then
                Exit Sub
            End If

            If dgv.SelectedRows.Count = 0 Then
                Exit Sub
            End If

            Dim strSQL As String = "Select CallId From " + clsMitaVo.strCallInfoTable + " Where "
            Dim strinner As String = ""
            ' Rows are walked from the last selected index to the first. Because the conditions
            ' are joined with Or, the order only changes the text of the query. Outside
            ' cartable-only mode every selected row is included.
            For i As Integer = dgv.SelectedRows.Count - 1 To 0 Step -1
                If IsOnlyCartable = False OrElse IsAccessibaleInCartables(CStr(dgv.SelectedRows(i).Index), enmAction.Play) = True Then
                    If strinner.Length > 0 Then
                        strinner += " Or "
                    End If
                    ' Single quotes in the id are doubled so the id stays inside its string
                    ' literal: an id O'1 gives CallId = 'O''1'.
                    strinner += " CallId = '" + dgv.SelectedRows(i).Cells(0).Value.ToString.Replace("'", "''") + "' "
                End If
            Next

            ' With two rows the query reads Select CallId From <table> Where ( CallId = 'a' Or
            ' CallId = 'b' ). When no row qualifies the parentheses stay empty, so the player is
            ' started only when strinner has text.
            strSQL += "(" & strinner & ")"

            If strinner.Length > 0 Then
                ' The player receives the query and the table name joined by a pipe in one string,
                ' along with the connection string and the user id.
                Me.NorvivexMediaPlayerUC1.Init(clsSQLConnection.sConnectionString, m_uc.m_UserInfo.iId, "", strSQL + "|" + clsMitaVo.strCallInfoTable)
            End If

        Catch ex As Exception
            AddTextLog(ex.Message, "btnWPlay_Click")
        End Try
    End Sub
#End Region

#Region "button Paging"
    ''' <summary>
    ''' Paging keeps the first shown record in m_iStart and the page size in txtCount. Each button
    ''' changes m_iStart and then calls RefreshData to show the page.
    ''' </summary>
    Private Sub btnFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        m_iStart = 0
        RefreshData()
    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Try
            ' Steps back one page and clamps at 0, so start 10 with pages of 20 gives -10, which
            ' becomes 0. A non-numeric page size throws in CDbl and is only logged, leaving
            ' m_iStart as it was.
            m_iStart = CInt(m_iStart - CDbl(txtCount.Text))
            If m_iStart < 0 Then
                m_iStart = 0
            End If
            RefreshData()
        Catch ex As Exception
            AddTextLog(ex.Message, "btnUp_Click")
        End Try
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Try
            ' Going to or past the total moves to the start of the last full page. With 95 records
            ' and pages of 20, start 80 becomes 100 and is then set to 75.
            m_iStart = CInt(m_iStart + CDbl(txtCount.Text))
            If m_iStart >= nCount Then
                m_iStart = CInt(nCount - CDbl(txtCount.Text))
            End If
            ' When the total is smaller than one page, the value from the previous step is
            ' negative, for example 15 - 20 = -5, and it is clamped to the first record.
            If m_iStart < 0 Then
                m_iStart = 0
            End If
            RefreshData()
        Catch ex As Exception
            AddTextLog(ex.Message, "btnDown_Click")
        End Try
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLast.Click
        Try
            ' Integer division rounds the total down to a whole number of pages: 95 records in
            ' pages of 20 give 4 * 20 = 80, which leaves a last page of 15. With an exact
            ' multiple, 100 records give start 100, at the very end, and the next check moves it
            ' back to 80.
            m_iStart = CInt((nCount \ CLng(txtCount.Text)) * CLng(txtCount.Text))
            If m_iStart >= nCount Then
                m_iStart = CInt(nCount - CDbl(txtCount.Text))
            End If
            If m_iStart < 0 Then
                m_iStart = 0
            End If
            RefreshData()
        Catch ex As Exception
            AddTextLog(ex.Message, "btnLast_Click")
        End Try
    End Sub
#End Region

#Region "Grid Tags"

    ''' <summary>
    ''' Sets which menu items are visible and enabled from the selected row and the user's rights,
    ''' and cancels the menu when no row is selected. In cartable-only mode the record-list rights
    ''' are not consulted here. The per-row cartable checks are instead made inside the play, copy,
    ''' unlock and delete handlers.
    ''' </summary>
    Private Sub cmsMain_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMain.Opening
        Try
            If Me.dgv.SelectedRows.Count > 0 Then
                ' Only the row at SelectedRows(0) decides the items. With a selection that mixes
                ' locked and unlocked rows, the items follow that one row.
                Dim oTag As Object = dgv.SelectedRows(0).Cells(42).Value
                Dim oLock As Object = dgv.SelectedRows(0).Cells(15).Value
                Dim oPhonebook As Object = dgv.SelectedRows(0).Cells(44).Value
                Dim oCartable As Object = dgv.SelectedRows(0).Cells(45).Value

                If Me.IsOnlyCartable() = True Then

                    ' A non-null, non-zero lock value in cell 15 offers only Unlock; otherwise
                    ' Lock and Delete are offered. Delete is therefore never offered on a locked
                    ' row.
                    If IsDBNull(oLock) = False AndAlso oLock <> 0 Then
                        btnUnLock.Visible = True
                        btnLock.Visible = False
                        btnDelete.Visible = False
                        btnUnLock.Enabled = True
                        btnLock.Enabled = False
                        btnDelete.Enabled = False
                    Else
                        btnLock.Visible = True
                        btnUnLock.Visible = False
                        btnDelete.Visible = True
                        btnLock.Enabled = True
                        btnUnLock.Enabled = False
                        btnDelete.Enabled = True
                    End If

                    ' Delete all is offered only when more than 20 rows are selected; with 20 or
                    ' fewer, only Delete can appear.
                    If dgv.SelectedRows.Count > 20 Then
                        btnDeleteAll.Visible = True
                        btnDeleteAll.Enabled = True
                    Else
                        btnDeleteAll.Visible = False
                        btnDeleteAll.Enabled = False
                    End If

                    btnWPlay.Visible = True
                    btnGPlay.Visible = True
                    btnSendTo.Visible = True

                    btnWPlay.Enabled = True
                    btnGPlay.Enabled = True
                    btnSendTo.Enabled = True
                Else
                    ' Outside cartable-only mode, the delete-rights flag decides Lock, Unlock and
                    ' Delete. Without that flag, Lock and Unlock are hidden.
                    If m_uc.m_UserInfo.bAccessToDRecordsList = True Then
                        If IsDBNull(oLock) = False AndAlso oLock <> 0 Then
                            btnUnLock.Visible = True
                            btnLock.Visible = False
                            btnDelete.Visible = False
                            btnUnLock.Enabled = True
                            btnLock.Enabled = False
                            btnDelete.Enabled = False
                        Else
                            btnLock.Visible = True
                            btnUnLock.Visible = False
                            btnDelete.Visible = True
                            btnLock.Enabled = True
                            btnUnLock.Enabled = False
                            btnDelete.Enabled = True
                        End If
                    Else
                        btnUnLock.Visible = False
                        btnLock.Visible = False
                        btnUnLock.Enabled = False
                        btnLock.Enabled = False
                    End If

                    ' Outside cartable-only mode, Delete all also needs the delete-rights flag on
                    ' top of the row count.
                    If dgv.SelectedRows.Count > 20 AndAlso m_uc.m_UserInfo.bAccessToDRecordsList = True Then
                        btnDeleteAll.Visible = True
                    Else
                        btnDeleteAll.Visible = False
                    End If

                    ' One flag governs the embedded play, the external play and Send to together.
                    If m_uc.m_UserInfo.bAccessToPRecordsList = True Then
                        btnWPlay.Visible = True
                        btnGPlay.Visible = True
                        btnSendTo.Visible = True

                        btnWPlay.Enabled = True
                        btnGPlay.Enabled = True
                        btnSendTo.Enabled = True
                    Else
                        btnWPlay.Visible = False
                        btnGPlay.Visible = False
                        btnSendTo.Visible = False

                        btnWPlay.Enabled = False
                        btnGPlay.Enabled = False
                        btnSendTo.Enabled = False
                    End If
                End If

                ' A value in cell 42 is what makes View fax available, and the fax right is needed
                ' as well.
                If IsDBNull(oTag) = True Then
                    btnViewFax.Visible = False
                    btnViewFax.Enabled = False
                Else
                    If m_uc.m_UserInfo.bAccessToRFax = True Then
                        btnViewFax.Visible = True
                        btnViewFax.Enabled = True
                    Else
                        btnViewFax.Visible = False
                        btnViewFax.Enabled = False
                    End If
                End If

                If m_uc.m_UserInfo.bAccessToWPhoneBook = True Then
                    ' A cell 44 value of null, 0 or -1 gives the Add caption, and any other value
                    ' gives Edit. The item is shown whenever the phonebook right is held.
                    If IsDBNull(oPhonebook) = True OrElse oPhonebook = 0 _
                    OrElse oPhonebook = -1 Then

                        btnAddToPhonbook.Text = "Add to PhoneBook"
                    Else
                        btnAddToPhonbook.Text = "Edit in PhoneBook"
                    End If
                    btnAddToPhonbook.Visible = True
                    btnAddToPhonbook.Enabled = True
                Else
                    btnAddToPhonbook.Visible = False
                    btnAddToPhonbook.Enabled = False
                End If

            Else
                ' Cancelling keeps the menu closed when nothing is selected, so its items are not
                ' reached with an empty selection.
                e.Cancel = True
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "cmsMain_Opening")
        End Try
    End Sub

    ''' <summary>
    ''' Creates the properties module once and reuses it on later clicks, then opens it for the call
    ''' id in cell 0 of SelectedRows(0).
    ''' </summary>
    Private Sub btnPropertise_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPropertise.Click
        Try
            If m_properties Is Nothing Then
                m_properties = New Norvivex4SFileProperties.clsNorvivex4SFileProperties
            End If
            Dim sID As String
            sID = dgv.SelectedRows(0).Cells(0).Value.ToString()
            m_properties.Main(clsSQLConnection.sConnectionString, m_uc.m_UserInfo.iId, "", sID)
        Catch ex As Exception
            AddTextLog(ex.Message, "btnPropertise_Click")
        End Try
    End Sub

    Private Sub btnAddToPhonbook_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToPhonbook.Click
        Try

            If m_properties Is Nothing Then
                m_properties = New Norvivex4SFileProperties.clsNorvivex4SFileProperties
            End If

            Dim sCallId As String
            sCallId = dgv.SelectedRows(0).Cells(0).Value.ToString()

            ' Unlike the properties item, this passes the call id with OfflineCallInfo and ADD
            ' appended, pipe-separated, as in 42|OfflineCallInfo|ADD. The Add or Edit caption does
            ' not change what is sent.
            m_properties.Main(clsSQLConnection.sConnectionString, m_uc.m_UserInfo.iId, "", sCallId + "|OfflineCallInfo|ADD")

        Catch ex As Exception
            AddTextLog(ex.Message, "btnAddToPhonbook_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Logs one action on a call for the current user and reports whether the caller should go on.
    ''' When the log entry is written, the call's PlayedCount field is set to 1, and the result
    ''' follows that update. When AddLog fails, any error text is shown but True is still returned,
    ''' so the action proceeds unlogged. Only a failed PlayedCount update or an exception gives
    ''' False.
    ''' </summary>
    Private Function AddDBLog(ByVal sCallId As String, _
                              ByVal mode As clsPlayedLog.CallInfoActionType, _
                              ByVal bgplay As Boolean) As Boolean
        Try

            Dim strErrore As String = ""
            If m_DBlogger.AddLog(m_uc.m_UserInfo.iId, sCallId, bgplay, mode, strErrore) Then
                If m_db.SetFiled(sCallId, clsOfflineCallInfo.ColumnName.PlayedCount, "1", False, "") = False Then
                    Return False
                Else
                    Return True
                End If
            Else
                If strErrore.Length > 0 Then
                    MsgBox(strErrore, vbExclamation)
                End If
                Return True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
            Return False
        End Try
    End Function

    Private Sub btnSendTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendTo.Click

        Try

            If Me.btnSendTo.Enabled = False Then
                Exit Sub
            End If

            ' Nothing is copied unless a target folder is chosen.
            If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Dim sFilePath As String

            For i As Integer = 0 To (dgv.SelectedRows.Count - 1)
                ' GetFilePath turns the Path cell into a file path, which is checked against
                ' m_sServer before use.
                sFilePath = clsFileInfo.GetFilePath(CStr(dgv.SelectedRows(i).Cells(DgvColumn.Path).Value))
                Dim sRecID As String = dgv.SelectedRows(i).Cells(0).Value.ToString()

                ' In cartable-only mode a row whose cartables lack Play permission is not copied.
                If Me.IsOnlyCartable() = True AndAlso IsAccessibaleInCartables(CStr(dgv.SelectedRows(i).Index), enmAction.Play) = False Then
                    Continue For
                End If

                ' A path that fails the check ends the whole loop. Later rows are not copied, but
                ' copies already made stay in place.
                If clsFileInfo.GetCheckedPath(sFilePath, m_sServer) = False Then
                    Exit For
                End If

                Dim DestName As String = Path.GetFileName(sFilePath)
                Dim sNewPath As String = FolderBrowserDialog1.SelectedPath
                ' A backslash is added only when it is missing, so C:\Out and C:\Out\ both give
                ' C:\Out\file.
                If sNewPath.EndsWith("\") = False Then
                    sNewPath += "\"
                End If
                sNewPath += DestName


                Dim strErrore As String = ""
                ' The action is logged and the row is marked as played (column 16 of the bound
                ' row, cell 16) before the copy. The copy overwrites any file of the same name in
                ' the target folder.
                If AddDBLog(sRecID, clsPlayedLog.CallInfoActionType.SendeTo, False) = True Then
                    dgv.SelectedRows(i).DataBoundItem(16) = 1
                    dgv.SelectedRows(i).Cells(16).Value = 1
                    My.Computer.FileSystem.CopyFile(sFilePath, sNewPath, True)
                Else
                    If strErrore.Length > 0 Then
                        MsgBox(strErrore, vbCritical)
                    End If
                End If
            Next


        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the folder that holds the selected call's file. The steps run in order: cartable
    ''' check, Find log entry, path check. Since logging comes before the path check, a Find is
    ''' logged even when the path then fails, and the grid is not marked in that case.
    ''' </summary>
    Private Sub btnFindTarget_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindTarget.Click
        Try
            If Me.btnFindTarget.Enabled = False Then
                Exit Sub
            End If

            Dim sFilePath As String = clsFileInfo.GetFilePath(CStr(dgv.SelectedRows(0).Cells(DgvColumn.Path).Value))
            Dim sRecID As String = dgv.SelectedRows(0).Cells(0).Value.ToString()

            If Me.IsOnlyCartable() = True AndAlso IsAccessibaleInCartables(CStr(dgv.SelectedRows(0).Index), enmAction.Play) = False Then
                Exit Sub
            End If

            If AddDBLog(sRecID, clsPlayedLog.CallInfoActionType.Find, False) = False Then
                Exit Sub
            End If

            If clsFileInfo.GetCheckedPath(sFilePath, m_sServer) = False Then
                Exit Sub
            End If

            ' Marks the row as played in both the bound data row and the visible cell.
            dgv.SelectedRows(0).DataBoundItem(16) = 1
            dgv.SelectedRows(0).Cells(16).Value = 1
            OpenFolder(Path.GetDirectoryName(sFilePath))

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the CallId of every selected row into one Or-condition, with quotes doubled, and
    ''' passes it to the cartable module. No log entry or cartable check is made here. The grid is
    ''' reloaded only when the module returns a non-empty string.
    ''' </summary>
    Private Sub btnAddToCartable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToCartable.Click
        Try
            If Me.btnAddToCartable.Enabled = False Then
                Exit Sub
            End If

            Dim clsCart As New clsNorvivex4CartableManagement
            Dim sErrore As String
            Dim strSQL As String = ""
            For i As Integer = 0 To dgv.SelectedRows.Count - 1
                If strSQL.Length <> 0 Then
                    strSQL += " Or "
                End If
                ' The id is read from the bound row's CallId column rather than from cell 0.
                strSQL += " CallId = '" + dgv.SelectedRows(i).DataBoundItem("CallId").ToString.Replace("'", "''") + "' "
            Next

            If strSQL.Length > 0 Then
                sErrore = clsCart.Main(clsSQLConnection.sConnectionString, m_uc.m_UserInfo.iId, "", strSQL)
                If sErrore.Length > 0 Then
                    RefreshData()
                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "btnAddToCartable_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Each selected row is handled in its own Try, so an error on one row is logged and the
    ''' remaining rows are still processed. In cartable-only mode, unlocking needs the Delete right
    ''' of the row's cartables. The Reserved field is set to 0, and only when that write succeeds
    ''' are cells 15 and 16 updated and the grid redrawn.
    ''' </summary>
    Private Sub btnUnLock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnLock.Click
        If Me.btnUnLock.Enabled = False Then
            Exit Sub
        End If

        For i As Integer = 0 To dgv.SelectedRows.Count - 1
            Try
                Dim sRecID As String = dgv.SelectedRows(i).Cells(0).Value.ToString()

                If Me.IsOnlyCartable() = True AndAlso IsAccessibaleInCartables(CStr(dgv.SelectedRows(i).Index), enmAction.Delete) = False Then
                    Continue For
                End If

                If AddDBLog(sRecID, clsPlayedLog.CallInfoActionType.UnLock, False) = True Then
                    If m_db.SetFiled(sRecID, clsOfflineCallInfo.ColumnName.Reserved, "0", False, "") Then
                        dgv.SelectedRows(i).Cells(16).Value = 1
                        dgv.SelectedRows(i).Cells(15).Value = 0
                        dgv.Refresh()
                    End If
                End If

            Catch ex As Exception
                AddTextLog(ex.Message, "btnUnLock_Click")
            End Try
        Next

    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Me.btnDelete.Enabled = False Then
            Exit Sub
        End If
        ' The selection is copied into a list first because DeleteCalls removes rows from the grid
        ' while it loops, which would otherwise change SelectedRows under it.
        DeleteCalls(dgv.SelectedRows.Cast(Of DataGridViewRow).ToList)
    End Sub

    Private Sub btnDeleteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        If Me.btnDeleteAll.Enabled = False Then
            Exit Sub
        End If
        ' Yes deletes only the selected rows and No deletes every row now in the grid. Any other
        ' answer does nothing.
        Select Case SelOrAll.ShowDialog(Me)
            Case DialogResult.Yes
                DeleteCalls(dgv.SelectedRows.Cast(Of DataGridViewRow).ToList)
            Case DialogResult.No
                DeleteCalls(dgv.Rows.Cast(Of DataGridViewRow).ToList)
        End Select
    End Sub

    ''' <summary>
    ''' Marks deleted the calls of the rows that the user may delete, after logging each, and takes
    ''' their rows off the grid. In cartable-only mode the calls leave the checked cartables instead.
    ''' </summary>
    Private Sub DeleteCalls(ByVal rows As List(Of DataGridViewRow))
        ' The checked cartables are read once, before any row is removed.
        Dim sChecked() As String = GetCheckedCartable().Split("|")
        For Each row As DataGridViewRow In rows
            Try
                Dim sRecID As String = row.Cells(0).Value.ToString()
                If Me.IsOnlyCartable() = True AndAlso IsAccessibaleInCartables(CStr(row.Index), enmAction.Delete) = False Then
                    Continue For
                End If
                If AddDBLog(sRecID, clsPlayedLog.CallInfoActionType.Delete, False) = False Then
                    Continue For
                End If
                ' In cartable-only mode the call is not marked deleted; instead its cartable list
                ' loses each checked cartable the user may delete from, so |3|7| with 7 checked
                ' becomes |3|. In the other mode IsDeleted is set to 1.
                If Me.IsOnlyCartable() Then
                    Dim sNew As String = GetNewSecurityCartbale(row.Cells(45).Value.ToString, sChecked)
                    If m_db.SetFiled(sRecID, clsOfflineCallInfo.ColumnName.SecurityCartablId, sNew, True, "") = False Then Continue For
                ElseIf m_db.SetFiled(sRecID, clsOfflineCallInfo.ColumnName.IsDeleted, "1", False, "") = False Then
                    Continue For
                End If
                ' The row leaves the grid only after its database update succeeded. Deleting the
                ' DataRowView removes it from the bound view.
                CType(row.DataBoundItem, DataRowView).Delete()
            Catch ex As Exception
                AddTextLog(ex.Message, "DeleteCalls")
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Creates the choice dialog on first use and again after it has been disposed, so a disposed
    ''' dialog is never shown. The setter replaces the cached instance.
    ''' </summary>
    Public Property SelOrAll() As frmSelectedOrAll
        Get
            If m_SelOrAll Is Nothing OrElse m_SelOrAll.IsDisposed Then
                m_SelOrAll = New frmSelectedOrAll
            End If
            Return m_SelOrAll
        End Get
        Set(ByVal Value As frmSelectedOrAll)
            m_SelOrAll = Value
        End Set
    End Property

    ''' <summary>
    ''' Logs each selected call as archived and hands them to the archive module, the way Add to
    ''' cartable hands them to the cartable module.
    ''' </summary>
    Private Sub btnArchive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnArchive.Click
        Try
            If Me.btnArchive.Enabled = False Then
                Exit Sub
            End If

            Dim strSQL As String = ""
            For i As Integer = 0 To dgv.SelectedRows.Count - 1
                ' A row whose log entry fails is left out of the condition, so only calls that
                ' passed AddDBLog are handed on.
                Dim sRecID As String = dgv.SelectedRows(i).DataBoundItem("CallId").ToString
                If AddDBLog(sRecID, clsPlayedLog.CallInfoActionType.Archive, False) = False Then
                    Continue For
                End If
                If strSQL.Length <> 0 Then
                    strSQL += " Or "
                End If
                strSQL += " CallId = '" + sRecID.Replace("'", "''") + "' "
            Next

            If strSQL.Length > 0 Then
                ' The grid reloads only when the archive module returns a non-empty string.
                Dim sResult As String = New Norvivex4SClientArchive.clsSClientArchive().Main(clsSQLConnection.sConnectionString, m_uc.m_UserInfo.iId, "", strSQL)
                If sResult.Length > 0 Then
                    RefreshData()
                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "btnArchive_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the last three characters with tif, so D:\rec\a.abc becomes D:\rec\a.tif. The cut
    ''' is always three characters, whatever the extension's length, and a string shorter than three
    ''' characters throws.
    ''' </summary>
    Private Function GetTiffPath(ByVal s As String) As String
        s = s.Remove(s.Length - 3, 3)
        s += "tif"
        Return s
    End Function

    ''' <summary>
    ''' Unlike the play and Find handlers, this one makes no cartable check. It logs ViewFax, checks
    ''' the path, switches the extension to tif and passes that path to OpenFolder.
    ''' </summary>
    Private Sub btnViewFax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewFax.Click
        Try

            If Me.btnViewFax.Enabled = False Then
                Exit Sub
            End If


            Dim sFilePath As String = clsFileInfo.GetFilePath(CStr(dgv.SelectedRows(0).Cells(DgvColumn.Path).Value))
            Dim sRecID As String = dgv.SelectedRows(0).Cells(0).Value.ToString()

            If AddDBLog(sRecID, clsPlayedLog.CallInfoActionType.ViewFax, False) = False Then
                Exit Sub
            End If


            If clsFileInfo.GetCheckedPath(sFilePath, m_sServer) = False Then
                Exit Sub
            End If

            sFilePath = GetTiffPath(sFilePath)

            dgv.SelectedRows(0).DataBoundItem(16) = 1
            dgv.SelectedRows(0).Cells(16).Value = 1
            OpenFolder(sFilePath)

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected call's file in an external program expected at utility under the
    ''' application's startup folder. This is the only handler here that logs with bgplay set to
    ''' True.
    ''' </summary>
    Private Sub btnGPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGPlay.Click
        Try

            If Me.btnGPlay.Enabled = False Then
                Exit Sub
            End If


            Dim sFilePath As String = clsFileInfo.GetFilePath(CStr(dgv.SelectedRows(0).Cells(DgvColumn.Path).Value))
            Dim sRecID As String = dgv.SelectedRows(0).Cells(0).Value.ToString()

            If Me.IsOnlyCartable() = True AndAlso IsAccessibaleInCartables(CStr(dgv.SelectedRows(0).Index), enmAction.Play) = False Then
                Exit Sub
            End If

            If AddDBLog(sRecID, clsPlayedLog.CallInfoActionType.GPlay, True) = False Then
                Exit Sub
            End If

            If clsFileInfo.GetCheckedPath(sFilePath, m_sServer) = False Then
                Exit Sub
            End If

            dgv.SelectedRows(0).DataBoundItem(16) = 1
            dgv.SelectedRows(0).Cells(16).Value = 1

            Dim sApp As String = Application.StartupPath
            If sApp.EndsWith("\") = False Then
                sApp += "\"
            End If
            sApp += "utility\GoldWave\GoldWave.exe"
            ' The path is wrapped in double quotes so a file path with spaces reaches the program
            ' as one argument.
            Diagnostics.Process.Start(sApp, """" + sFilePath + """")

        Catch ex As Exception
            MsgBox("btnGPlay_Click: " + ex.Message, vbExclamation)
        End Try
    End Sub
#End Region

#Region "functions"
    ''' <summary>
    ''' Joins the Tag of each checked item in lvCartabls with pipes and no outer pipes, as in 3|7.
    ''' An error is logged and yields an empty string.
    ''' </summary>
    Private Function GetCheckedCartable() As String
        Try
            Dim sCartable As String = ""
            For i As Integer = 0 To lvCartabls.Items.Count - 1
                If lvCartabls.Items(i).Checked = True Then
                    If sCartable.Length > 0 Then
                        sCartable += "|"
                    End If
                    sCartable += lvCartabls.Items(i).Tag.ToString
                End If
            Next
            Return sCartable

        Catch ex As Exception
            AddTextLog(ex.Message, "GetCheckedCartable")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Removes from a row's cartable list each checked cartable the user may delete from, and
    ''' returns the rest. Each removal turns |id| into a single pipe so the neighbours keep their
    ''' separators: |3|7|9| less 7 gives |3|9|. When every id has gone, the lone pipe left over is
    ''' returned as an empty string. On an error the list is returned as it was.
    ''' </summary>
    Private Function GetNewSecurityCartbale(ByVal sOld As String, ByRef schecked() As String) As String
        Try
            If schecked Is Nothing Then
                Return sOld
            End If
            sOld = sOld.Replace(" ", "")
            For i As Integer = 0 To schecked.Length - 1
                ' Only ids the user may delete from are removed; a checked cartable without that
                ' right stays in the list.
                If IsCartableAccessibale(schecked(i), enmAction.Delete) = True Then
                    sOld = sOld.Replace("|" + schecked(i) + "|", "|")
                End If
            Next
            If sOld = "|" Then
                Return ""
            Else
                Return sOld
            End If

        Catch ex As Exception
            Return sOld
        End Try
    End Function

#End Region

End Class
