Imports NorvivexSecurityManager.clsSQLConnection
Imports FarsiLibrary.Win

Partial Public Class ucRecordsList
    Inherits System.Windows.Forms.UserControl

    Private Sub dgv_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv.CellFormatting
        Try
            ' This skips grid rows that have no matching table row, for example while a reload is
            ' replacing tb.
            If (Not tb Is Nothing AndAlso tb.Rows.Count > e.RowIndex) Then
                e.CellStyle.BackColor = GetRowColor(e.RowIndex)
                If (GetIsLock(e.RowIndex)) Then
                    e.CellStyle.Font = New System.Drawing.Font(e.CellStyle.Font, System.Drawing.FontStyle.Bold)
                Else
                    e.CellStyle.Font = New System.Drawing.Font(e.CellStyle.Font, System.Drawing.FontStyle.Regular)
                End If
                Select Case e.ColumnIndex
                    Case DgvColumn.Row
                        ' Numbering continues across pages. With m_iStart 100, the first row shows
                        ' 101.
                        e.Value = m_iStart + e.RowIndex + 1
                    Case DgvColumn.PlayImage
                        e.Value = GetImage(e.RowIndex)
                    Case DgvColumn.CartableName
                        Dim clr As Color = Color.Black
                        e.Value = GetCartableName(e.RowIndex, clr)
                        If (e.Value.ToString.Length > 0) Then
                            Try
                                ' The folder colour is applied to the whole row, not only to this
                                ' cell.
                                dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = clr
                            Catch ex As Exception
                            End Try
                        End If

                    Case DgvColumn.Duration
                        e.Value = Getduration(e.Value)
                    Case DgvColumn.DayOfweek
                        If (bIsFarsi) Then
                            ' The stored value is used as an index into the weekday names. An
                            ' out-of-range value throws, the Catch swallows it, and the raw value
                            ' is shown.
                            e.Value = sFWeekDay(e.Value)
                        Else
                            e.Value = sGWeekDay(e.Value)
                        End If
                    Case DgvColumn.CallType
                        e.Value = GetCallType(e.Value)
                    Case DgvColumn.CIDType
                        e.Value = GetCallerIDType(e.Value)
                    Case DgvColumn.StartSaveMode
                        e.Value = GetSaveMode(e.Value)
                    Case DgvColumn.EndSaveMode
                        e.Value = GetSaveMode(e.Value)
                    Case DgvColumn.PersianSaveDate
                        e.Value = GetFarsiDate(e.Value)
                    Case DgvColumn.GregorianSaveDate
                        e.Value = GetGregurianDate(e.Value)
                    Case DgvColumn.SaveTime
                        e.Value = GetTime(e.Value)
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
        InitQuery()
        RefreshData()

    End Sub
    Private Sub ApplyColumnSetting()
        Try
            ' Only the text before the first "|" is used, and the setting must contain a "|".
            ' Character i sets column i: "0" hides it, "1" shows it, and any other character
            ' leaves it unchanged. For example, "1101|..." hides only column 2.
            Dim sValue As String = strShowingElement
            If (sValue.Contains("|")) Then
                Dim sSplit() As String = sValue.Split("|")
                If (sSplit.Length > 1) Then
                    sValue = sSplit(0).Replace(" ", "")
                    For i As Integer = 0 To sValue.Length - 1
                        If (sValue(i) = "0") Then
                            dgv.Columns(i).Visible = False
                        ElseIf (sValue(i) = "1") Then
                            dgv.Columns(i).Visible = True
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "ApplyColumnSetting")
        End Try
        Try
            ' Widths are "~"-separated, before the first "|". Non-numeric or non-positive entries
            ' are skipped, so "80~0~120|..." sets column 0 to 80, column 2 to 120 and leaves
            ' column 1 unchanged. Each part has its own Try, so a failure in one does not stop the
            ' other.
            Dim sValue As String = strColumnsWidth
            If (sValue.Contains("|")) Then
                Dim sSplit() As String = sValue.Split("|")
                If (sSplit.Length > 1) Then
                    sValue = sSplit(0).Replace(" ", "")
                    Dim arr() As String = sValue.Split("~")
                    Dim w As Integer = 0
                    For i As Integer = 0 To arr.Length - 1
                        If (Integer.TryParse(arr(i), w)) Then
                            If (w > 0) Then
                                dgv.Columns(i).Width = w
                            End If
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
            Dim sCallId As String = dgv.SelectedRows(0).Cells(3).Value.ToString
            If (m_db Is Nothing) Then
                m_db = New NorvivexCoDataBaseManagement.clsOfflineCallInfo
            End If
            If (m_db.SetFiled(sCallId, NorvivexCoDataBaseManagement.clsOfflineCallInfo.ColumnName.Comment, txtComment.Text, True, "")) Then
                ' The four copies are updated only after the database write succeeds. Table column
                ' 24 holds the comment, grid cell 27 shows it, and cell 3 holds the CallId.
                tb.Rows.Find(sCallId).Item(24) = txtComment.Text
                dgv.SelectedRows(0).DataBoundItem(24) = txtComment.Text
                dgv.SelectedRows(0).Cells(27).Value = txtComment.Text
                NorvivexCoDataSet.OfflineCallInfo.Rows.Find(sCallId).Item(24) = txtComment.Text
                BindingSource1.EndEdit()
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "btnCommentSave_Click")
        End Try
    End Sub

    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged
        Try
            ' SyncLock on a tb that is Nothing throws, and the outer Catch logs it.
            SyncLock tb
                Try
                    If (dgv.SelectedRows.Count = 0) Then
                        Exit Sub
                    End If
                    If (tb.Rows.Count < dgv.SelectedRows(0).Index) Then
                        Exit Sub
                    End If
                    Dim sValue As Object = dgv.SelectedRows(0).Cells(27).Value
                    If (IsDBNull(sValue) OrElse sValue Is Nothing) Then
                        txtComment.Text = ""
                    Else
                        txtComment.Text = sValue.ToString()
                    End If
                Catch ex As Exception
                    AddTextLog(ex.Message, "dgv_SelectionChanged 2 ")
                End Try
            End SyncLock
        Catch ex As Exception
            AddTextLog(ex.Message, "dgv_SelectionChanged")
        End Try
    End Sub

    Private Sub dgv_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv.DataError
    End Sub

    Private Sub LockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click
        If Not btnLock.Enabled Then
            Exit Sub
        End If
        For i As Integer = 0 To dgv.SelectedRows.Count - 1
            ' Each row has its own Try, so one failing row does not stop the rest.
            Try
                Dim sCallId As String = dgv.SelectedRows(i).Cells(3).Value.ToString
                ' In cartable-only mode, rows the user may not delete from are skipped rather than
                ' locked.
                If IsOnlyCartable AndAlso Not IsAccessibaleInCartables(dgv.SelectedRows(i).Index, enmAction.Delete) Then
                    Continue For
                End If
                ' The lock is written only after its usage row, so every lock has one.
                If AddDBLog(sCallId, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.Locking, False) Then
                    If m_db.SetFiled(sCallId, NorvivexCoDataBaseManagement.clsOfflineCallInfo.ColumnName.IsLock, "1", False, "") Then
                        ' Table columns 1 (lock) and 2 (played) show in cells 4 and 5, which
                        ' GetIsLock and GetImage read, so the lock shows without a reload.
                        dgv.SelectedRows(i).DataBoundItem(2) = 1
                        dgv.SelectedRows(i).DataBoundItem(1) = 1
                        dgv.SelectedRows(i).Cells(5).Value = 1
                        dgv.SelectedRows(i).Cells(4).Value = 1
                        dgv.Refresh()
                    End If
                End If
            Catch ex As Exception
                AddTextLog(ex.Message, "LockToolStripMenuItem_Click")
            End Try
        Next
    End Sub


#Region "Cartables"

    Private Function IsCartableAccessibale(ByVal oCartable As String, ByVal action As enmAction) As Boolean
        Try
            oCartable = oCartable.Replace(" ", "")
            ' A single id without pipes, such as "5", becomes "|5|" so the match below can find
            ' it.
            If Not oCartable.Contains("|") Then
                oCartable = "|" & oCartable & "|"
            End If
            ' A user with no folder list is denied every action.
            If (m_uc.m_UserInfo.arCartabls Is Nothing) Then
                Return False
            End If
            For iCartable As Integer = 0 To m_uc.m_UserInfo.arCartabls.Count - 1
                ' Ids are matched with a pipe on both sides so that id 1 does not match 12. The
                ' first folder that grants the action allows it.
                If oCartable.Contains("|" & m_uc.m_UserInfo.arCartabls.Item(iCartable).m_sId.ToString & "|") Then
                    Select Case action
                        Case enmAction.Delete
                            If m_uc.m_UserInfo.arCartabls.Item(iCartable).m_bDelete Then
                                Return True
                            End If
                        Case enmAction.Play
                            If m_uc.m_UserInfo.arCartabls.Item(iCartable).m_bPlay Then
                                Return True
                            End If
                        Case enmAction.Write
                            If m_uc.m_UserInfo.arCartabls.Item(iCartable).m_bEdit Then
                                Return True
                            End If
                    End Select
                End If
            Next
            ' Actions other than Delete, Play and Write, exceptions, and lists with no matching
            ' folder all deny.
            Return False
        Catch ex As Exception
            AddTextLog(ex.Message, "IsAccessedToPlayInCartables")
        End Try
        Return False
    End Function
    Private Function IsAccessibaleInCartables(ByVal iRowIndex As String, ByVal action As enmAction) As Boolean
        Try
            Dim oCartable As Object = dgv.Rows(iRowIndex).Cells(35).Value
            ' A row with no folder list is denied.
            If (IsDBNull(oCartable)) Then
                Return False
            Else
                Return IsCartableAccessibale(oCartable, action)
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "IsAccessedToPlayInCartables")
        End Try
        Return False
    End Function
#End Region

#Region "user events"

    Private Sub btnWPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWPlay.Click
        Try
            If Not btnWPlay.Enabled OrElse dgv.SelectedRows.Count = 0 Then
                Exit Sub
            End If
            Dim sQuery As String = "Select CallId From " & strCallInfoTable & " Where "
            Dim sCallIds As String = ""
            For i As Integer = dgv.SelectedRows.Count - 1 To 0 Step -1
                ' In cartable-only mode, rows whose cartables lack the Play right are left out.
                If Not IsOnlyCartable OrElse IsAccessibaleInCartables(dgv.SelectedRows(i).Index, enmAction.Play) Then
                    If sCallIds.Length > 0 Then
                        sCallIds &= " Or "
                    End If
                    sCallIds &= " CallId = '" & dgv.SelectedRows(i).Cells(3).Value.ToString.Replace("'", "''") & "' "
                End If
            Next
            ' The player logs each call it plays. It is not started when no row is left, since
            ' "()" is no condition.
            If sCallIds.Length > 0 Then
                NorvivexMediaPlayerUC1.Init(sConnectionString, m_uc.m_UserInfo.iId, "", sQuery & "(" & sCallIds & ")|" & strCallInfoTable)
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "btnWPlay_Click")
        End Try
    End Sub
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        m_iStart = 0
        RefreshData()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Try
            ' Moving before the first row clamps to 0. With m_iStart 30 and a page of 50, the
            ' start becomes 0. A non-numeric page size throws before m_iStart changes.
            m_iStart -= CDbl(txtCount.Text)
            If (m_iStart < 0) Then
                m_iStart = 0
            End If
            RefreshData()
        Catch ex As Exception
            AddTextLog(ex.Message, "btnUp_Click")
        End Try
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Try
            m_iStart += CDbl(txtCount.Text)
            ' Moving to or past the end shows the last full page instead. With nCount 120, a page of
            ' 50 and a start of 100, 150 is past the end, so the start becomes 70.
            If (m_iStart >= nCount) Then
                m_iStart = nCount - CDbl(txtCount.Text)
            End If
            If (m_iStart < 0) Then
                m_iStart = 0
            End If
            RefreshData()
        Catch ex As Exception
            AddTextLog(ex.Message, "btnDown_Click")
        End Try
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        Try
            ' The start is the largest multiple of the page size. With nCount 120 and a page of
            ' 50, it is 100, showing rows 101 to 120. When nCount is an exact multiple, such as
            ' 100, the start steps back one page to 50. A page size of 0 throws and is logged.
            m_iStart = (nCount \ CLng(txtCount.Text)) * CLng(txtCount.Text)
            If (m_iStart >= nCount) Then
                m_iStart = nCount - CDbl(txtCount.Text)
            End If
            If (m_iStart < 0) Then
                m_iStart = 0
            End If
            RefreshData()
        Catch ex As Exception
            AddTextLog(ex.Message, "btnLast_Click")
        End Try
    End Sub

    Private Sub cmsMain_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMain.Opening
        Try
            ' With nothing selected the menu is cancelled. Otherwise every choice below follows the
            ' first selected row only: cell 4 is the lock, 32 the fax, 34 the phone book entry.
            If dgv.SelectedRows.Count = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            Dim oFax As Object = dgv.SelectedRows(0).Cells(32).Value
            Dim oLock As Object = dgv.SelectedRows(0).Cells(4).Value
            Dim oPhonebook As Object = dgv.SelectedRows(0).Cells(34).Value
            Dim bLocked As Boolean = Not IsDBNull(oLock) AndAlso oLock <> 0
            ' Lock, unlock and delete need the D right; in cartable-only mode the right to delete
            ' from one of the row's cartables (cell 35), which the handlers check for each row.
            Dim bDelete As Boolean = m_uc.m_UserInfo.bAccessToDRecordsList
            ' In cartable-only mode the play actions are offered; the handlers check the Play
            ' right of each row's cartables.
            Dim bPlay As Boolean = m_uc.m_UserInfo.bAccessToPRecordsList
            If IsOnlyCartable Then
                bDelete = IsAccessibaleInCartables(dgv.SelectedRows(0).Index, enmAction.Delete)
                bPlay = True
            End If
            ' A locked row offers Unlock and hides Lock and Delete; an unlocked row gets the
            ' reverse. Delete All appears only when more than 20 rows are selected.
            btnUnLock.Visible = bDelete AndAlso bLocked
            btnUnLock.Enabled = bDelete AndAlso bLocked
            btnLock.Visible = bDelete AndAlso Not bLocked
            btnLock.Enabled = bDelete AndAlso Not bLocked
            btnDelete.Visible = bDelete AndAlso Not bLocked
            btnDelete.Enabled = bDelete AndAlso Not bLocked
            btnDeleteAll.Visible = bDelete AndAlso dgv.SelectedRows.Count > 20
            btnDeleteAll.Enabled = bDelete AndAlso dgv.SelectedRows.Count > 20
            btnWPlay.Visible = bPlay
            btnGPlay.Visible = bPlay
            btnSendTo.Visible = bPlay
            btnWPlay.Enabled = bPlay
            btnGPlay.Enabled = bPlay
            btnSendTo.Enabled = bPlay
            ' View Fax is offered for a fax, to a user with the fax right.
            btnViewFax.Visible = Not IsDBNull(oFax) AndAlso m_uc.m_UserInfo.bAccessToRFax
            btnViewFax.Enabled = Not IsDBNull(oFax) AndAlso m_uc.m_UserInfo.bAccessToRFax
            If m_uc.m_UserInfo.bAccessToWPhoneBook Then
                ' Null, 0 and -1 all mean the number has no phone book entry yet.
                If IsDBNull(oPhonebook) OrElse oPhonebook = 0 OrElse oPhonebook = -1 Then
                    btnAddToPhonbook.Text = "Add to PhoneBook"
                Else
                    btnAddToPhonbook.Text = "Edit in PhoneBook"
                End If
            End If
            btnAddToPhonbook.Visible = m_uc.m_UserInfo.bAccessToWPhoneBook
            btnAddToPhonbook.Enabled = m_uc.m_UserInfo.bAccessToWPhoneBook
        Catch ex As Exception
            AddTextLog(ex.Message, "cmsMain_Opening")
        End Try
    End Sub
    Private Sub btnPropertise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropertise.Click
        Try
            If (m_properties Is Nothing) Then
                m_properties = New Norvivex4SFileProperties.clsNorvivex4SFileProperties
            End If
            Dim sCallId As String = dgv.SelectedRows(0).Cells(3).Value.ToString
            m_properties.Main(sConnectionString, m_uc.m_UserInfo.iId, "", sCallId)
        Catch ex As Exception
            AddTextLog(ex.Message, "btnPropertise_Click")
        End Try
    End Sub
    Private Sub btnAddToPhonbook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToPhonbook.Click
        Try
            If (m_properties Is Nothing) Then
                m_properties = New Norvivex4SFileProperties.clsNorvivex4SFileProperties
            End If
            Dim sCallId As String = dgv.SelectedRows(0).Cells(3).Value.ToString
            ' This differs from the properties call only in the last argument, which joins the
            ' call id, the call-info table name and ADD with "|".
            m_properties.Main(sConnectionString, m_uc.m_UserInfo.iId, "", sCallId & "|" & strCallInfoTable & "|ADD")
        Catch ex As Exception
            AddTextLog(ex.Message, "btnAddToPhonbook_Click")
        End Try
    End Sub
    Private Function AddDBLog(ByVal sCallId As String, ByVal mode As NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType, ByVal bgplay As Boolean) As Boolean
        Try
            Dim sMsg As String = ""
            ' When logging fails, the message is shown and True is still returned, so the caller
            ' goes on with the copy. When logging succeeds, the result depends on the SendCount
            ' update. Exceptions show a message and return False.
            If (m_DBlogger.AddLog(m_uc.m_UserInfo.iId, sCallId, bgplay, mode, sMsg)) Then
                If (m_db.SetFiled(sCallId, NorvivexCoDataBaseManagement.clsOfflineCallInfo.ColumnName.SendCount, "1", False, "")) Then
                    Return True
                Else
                    Return False
                End If
            Else
                If (sMsg.Length > 0) Then
                    MsgBox(sMsg, MsgBoxStyle.Exclamation)
                End If
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    Private Sub btnSendTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendTo.Click
        Try
            If (Not Me.btnSendTo.Enabled) Then
                Exit Sub
            End If
            If (FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                For i As Integer = 0 To dgv.SelectedRows.Count - 1
                    Dim sSource As String = NorvivexSecurityManager.clsFileInfo.GetFilePath(dgv.SelectedRows(i).Cells(DgvColumn.Path).Value)
                    Dim sCallId As String = dgv.SelectedRows(i).Cells(3).Value.ToString
                    ' In cartable-only mode a row whose cartables lack Play permission is not copied.
                    If IsOnlyCartable AndAlso Not IsAccessibaleInCartables(dgv.SelectedRows(i).Index, enmAction.Play) Then
                        Continue For
                    End If
                    ' The first selected row whose path fails the check ends the loop. Rows copied
                    ' before it stay copied, and later rows are not copied.
                    If (NorvivexSecurityManager.clsFileInfo.GetCheckedPath(sSource, m_sServer)) Then
                        Dim sFileName As String = System.IO.Path.GetFileName(sSource)
                        Dim sDestin As String = FolderBrowserDialog1.SelectedPath
                        ' The separator is added only when missing, so a drive root such as "D:\"
                        ' does not get a doubled backslash.
                        If Not sDestin.EndsWith("\") Then
                            sDestin &= "\"
                        End If
                        sDestin &= sFileName
                        Dim sMsg As String = ""
                        If (AddDBLog(sCallId, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.CopyWithOutPlay, False)) Then
                            ' The grid marks the row as copied before the file copy. If CopyFile
                            ' throws, the outer Catch stops the loop with the mark already set.
                            dgv.SelectedRows(i).DataBoundItem(2) = CInt(NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.CopyWithOutPlay)
                            dgv.SelectedRows(i).Cells(5).Value = CInt(NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.CopyWithOutPlay)
                            ' An existing file with the same name in the target folder is
                            ' overwritten.
                            My.Computer.FileSystem.CopyFile(sSource, sDestin, True)
                        Else
                            If (sMsg.Length > 0) Then
                                MsgBox(sMsg, MsgBoxStyle.Critical)
                            End If
                        End If
                    Else
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnFindTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindTarget.Click
        Try
            If Not btnFindTarget.Enabled Then
                Exit Sub
            End If
            Dim sFilePath As String = NorvivexSecurityManager.clsFileInfo.GetFilePath(dgv.SelectedRows(0).Cells(DgvColumn.Path).Value.ToString)
            Dim sCallId As String = dgv.SelectedRows(0).Cells(3).Value.ToString
            ' Rights are checked before logging, and the usage row is written before the path
            ' check, so a missing file is still logged.
            If IsOnlyCartable AndAlso Not IsAccessibaleInCartables(dgv.SelectedRows(0).Index, enmAction.Play) Then
                Exit Sub
            End If
            If Not AddDBLog(sCallId, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.Find, False) Then
                Exit Sub
            End If
            If Not NorvivexSecurityManager.clsFileInfo.GetCheckedPath(sFilePath, m_sServer) Then
                Exit Sub
            End If
            dgv.SelectedRows(0).DataBoundItem(2) = 1
            dgv.SelectedRows(0).Cells(5).Value = 1
            OpenFolder(System.IO.Path.GetDirectoryName(sFilePath))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAddToCartable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToCartable.Click
        Try
            If Not btnAddToCartable.Enabled Then
                Exit Sub
            End If
            Dim sWhere As String = ""
            For i As Integer = 0 To dgv.SelectedRows.Count - 1
                If sWhere.Length > 0 Then
                    sWhere &= " Or "
                End If
                sWhere &= " CallId = '" & dgv.SelectedRows(i).DataBoundItem("CallId").ToString.Replace("'", "''") & "' "
            Next
            ' The cartable module asks for the cartables, adds the calls and logs each; a non-empty
            ' answer means calls were added.
            If sWhere.Length > 0 Then
                Dim sResult As String = New Norvivex4CartableManagement.clsNorvivex4CartableManagement().Main(sConnectionString, m_uc.m_UserInfo.iId, "", sWhere)
                If sResult.Length > 0 Then
                    RefreshData()
                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "btnAddToCartable_Click")
        End Try
    End Sub

    Private Sub btnUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnLock.Click
        If Not btnUnLock.Enabled Then
            Exit Sub
        End If
        For i As Integer = 0 To dgv.SelectedRows.Count - 1
            Try
                Dim sCallId As String = dgv.SelectedRows(i).Cells(3).Value.ToString
                ' In cartable-only mode, unlocking needs the Delete right on one of the row's
                ' cartables.
                If IsOnlyCartable AndAlso Not IsAccessibaleInCartables(dgv.SelectedRows(i).Index, enmAction.Delete) Then
                    Continue For
                End If
                If AddDBLog(sCallId, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.UnLock, False) Then
                    ' Reserved "0" clears the lock; cell 4 is then zeroed so the menu offers Lock.
                    If m_db.SetFiled(sCallId, NorvivexCoDataBaseManagement.clsOfflineCallInfo.ColumnName.Reserved, "0", False, "") Then
                        dgv.SelectedRows(i).Cells(5).Value = 1
                        dgv.SelectedRows(i).Cells(4).Value = 0
                        dgv.Refresh()
                    End If
                End If
            Catch ex As Exception
                AddTextLog(ex.Message, "btnUnLock_Click")
            End Try
        Next
    End Sub

    Private Function GetTiffPath(ByVal s As String) As String
        ' The last three characters are replaced, so "a.wav" becomes "a.tif". Input shorter than
        ' three characters throws.
        s = s.Remove(s.Length - 3, 3)
        s &= "tif"
        Return s
    End Function
    Private Sub btnViewFax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewFax.Click
        Try
            If Not btnViewFax.Enabled Then
                Exit Sub
            End If
            Dim sFilePath As String = NorvivexSecurityManager.clsFileInfo.GetFilePath(dgv.SelectedRows(0).Cells(DgvColumn.Path).Value.ToString)
            Dim sCallId As String = dgv.SelectedRows(0).Cells(3).Value.ToString
            If Not AddDBLog(sCallId, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.ViewFax, False) Then
                Exit Sub
            End If
            If Not NorvivexSecurityManager.clsFileInfo.GetCheckedPath(sFilePath, m_sServer) Then
                Exit Sub
            End If
            sFilePath = GetTiffPath(sFilePath)
            dgv.SelectedRows(0).DataBoundItem(2) = 1
            dgv.SelectedRows(0).Cells(5).Value = 1
            OpenFolder(sFilePath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnGPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGPlay.Click
        Try
            If Not btnGPlay.Enabled Then
                Exit Sub
            End If
            Dim sFilePath As String = NorvivexSecurityManager.clsFileInfo.GetFilePath(dgv.SelectedRows(0).Cells(DgvColumn.Path).Value.ToString)
            Dim sCallId As String = dgv.SelectedRows(0).Cells(3).Value.ToString
            If IsOnlyCartable AndAlso Not IsAccessibaleInCartables(dgv.SelectedRows(0).Index, enmAction.Play) Then
                Exit Sub
            End If
            ' Only this editor action passes True for bgplay to the log.
            If Not AddDBLog(sCallId, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.GPlay, True) Then
                Exit Sub
            End If
            If Not NorvivexSecurityManager.clsFileInfo.GetCheckedPath(sFilePath, m_sServer) Then
                Exit Sub
            End If
            dgv.SelectedRows(0).DataBoundItem(2) = 1
            dgv.SelectedRows(0).Cells(5).Value = 1
            ' The audio editor is started from the utility folder below the program folder, with
            ' the path quoted so that it stays one argument.
            Dim sApp As String = Application.StartupPath
            If Not sApp.EndsWith("\") Then
                sApp &= "\"
            End If
            sApp &= "utility\GoldWave\GoldWave.exe"
            Diagnostics.Process.Start(sApp, """" & sFilePath & """")
        Catch ex As Exception
            MsgBox("btnGPlay_Click: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Function GetCheckedCartable() As String
        Try
            Dim s As String = ""
            ' Checked folder Tags are joined with "|" and no outer pipes, such as "3|7". The
            ' result is empty when nothing is checked.
            For i As Integer = 0 To lvCartabls.Items.Count - 1
                If (lvCartabls.Items(i).Checked) Then
                    If (s.Length > 0) Then
                        s &= "|"
                    End If
                    s &= lvCartabls.Items(i).Tag.ToString
                End If
            Next
            Return s
        Catch ex As Exception
            AddTextLog(ex.Message, "GetCheckedCartable")
            Return ""
        End Try
    End Function
    Private Function GetNewSecurityCartbale(ByVal sOld As String, ByRef schecked() As String) As String
        Try
            If (schecked Is Nothing) Then
                Return sOld

            End If
            sOld = sOld.Replace(" ", "")
            ' Each checked folder the user may delete from is removed. For example, "|3|7|"
            ' without 3 becomes "|7|". Removing every folder leaves "|", which is returned as "".
            For i As Integer = 0 To schecked.Length - 1
                If IsCartableAccessibale(schecked(i), enmAction.Delete) Then
                    sOld = sOld.Replace("|" & schecked(i) & "|", "|")
                End If
            Next
            If sOld = "|" Then
                Return ""
            End If
            Return sOld
        Catch ex As Exception
            Return sOld
        End Try
    End Function

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not btnDelete.Enabled Then
            Exit Sub
        End If
        DeleteCalls(dgv.SelectedRows.Cast(Of DataGridViewRow).ToList)
    End Sub
    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        If Not btnDeleteAll.Enabled Then
            Exit Sub
        End If
        Select Case SelOrAll.ShowDialog(Me)
            Case DialogResult.Yes
                DeleteCalls(dgv.SelectedRows.Cast(Of DataGridViewRow).ToList)
            Case DialogResult.No
                DeleteCalls(dgv.Rows.Cast(Of DataGridViewRow).ToList)
        End Select
    End Sub

    ''' <summary>
    ''' Marks deleted the calls of the rows, after logging each, and takes their rows off the grid.
    ''' In cartable-only mode the calls leave the ticked cartables that the user may delete from
    ''' instead, and rows without that right are skipped.
    ''' </summary>
    Private Sub DeleteCalls(ByVal rows As List(Of DataGridViewRow))
        Dim sChecked() As String = GetCheckedCartable().Split("|"c)
        For Each row As DataGridViewRow In rows
            Try
                Dim sCallId As String = row.Cells(3).Value.ToString
                If IsOnlyCartable AndAlso Not IsAccessibaleInCartables(row.Index, enmAction.Delete) Then
                    Continue For
                End If
                If Not AddDBLog(sCallId, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.Delete, False) Then
                    Continue For
                End If
                If IsOnlyCartable Then
                    Dim sNew As String = GetNewSecurityCartbale(row.Cells(35).Value.ToString, sChecked)
                    If Not m_db.SetFiled(sCallId, NorvivexCoDataBaseManagement.clsOfflineCallInfo.ColumnName.SecurityCartablId, sNew, True, "") Then
                        Continue For
                    End If
                ElseIf Not m_db.SetFiled(sCallId, NorvivexCoDataBaseManagement.clsOfflineCallInfo.ColumnName.IsDeleted, "1", False, "") Then
                    Continue For
                End If
                CType(row.DataBoundItem, DataRowView).Delete()
            Catch ex As Exception
                AddTextLog(ex.Message, "DeleteCalls")
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Previews the list through clsPrint: the selected rows or all of them, as the user picks when
    ''' the two differ.
    ''' </summary>
    Private Sub btnPrintPriview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPriview.Click
        Try
            Dim print As New clsPrint
            Dim printGrid As DataGridView = dgv
            print.m_nCount = nCount
            If dgv.SelectedRows.Count > 0 AndAlso dgv.SelectedRows.Count < dgv.Rows.Count Then
                Select Case SelOrAll.ShowDialog(Me)
                    Case DialogResult.Yes
                        printGrid = clsPrint.SelectedRowsGrid(dgv)
                        print.m_nCount = printGrid.Rows.Count
                    Case DialogResult.No
                    Case Else
                        Exit Sub
                End Select
            End If
            print.DataGridView = printGrid
            print.Server = m_sServer
            PrintPreviewDialog1.Document = print.PrintDocument
            PrintPreviewDialog1.ShowDialog(Me)
        Catch ex As Exception
            AddTextLog(ex.Message, "btnPrintPriview_Click")
        End Try
    End Sub
    Public Property SelOrAll() As frmSelectedOrAll
        Get
            ' A closed form is disposed, so a new one is made to let callers show it again.
            If m_SelOrAll Is Nothing OrElse m_SelOrAll.IsDisposed Then
                m_SelOrAll = New frmSelectedOrAll
            End If
            Return m_SelOrAll
        End Get
        Set(ByVal Value As frmSelectedOrAll)
            m_SelOrAll = Value
        End Set
    End Property


    Private Sub btnArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArchive.Click
        Try
            If Not btnArchive.Enabled Then
                Exit Sub
            End If
            Dim sWhere As String = ""
            For i As Integer = 0 To dgv.SelectedRows.Count - 1
                Dim sCallId As String = dgv.SelectedRows(i).DataBoundItem("CallId").ToString
                If Not AddDBLog(sCallId, NorvivexCoDataBaseManagement.clsPlayedLog.CallInfoActionType.Archive, False) Then
                    Continue For
                End If
                If sWhere.Length > 0 Then
                    sWhere &= " Or "
                End If
                sWhere &= " CallId = '" & sCallId.Replace("'", "''") & "' "
            Next
            ' The archive module asks for the folder and copies the calls' files there.
            If sWhere.Length > 0 Then
                Dim sResult As String = New Norvivex4SClientArchive.clsSClientArchive().Main(sConnectionString, m_uc.m_UserInfo.iId, "", sWhere)
                If sResult.Length > 0 Then
                    RefreshData()
                End If
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "btnArchive_Click")
        End Try
    End Sub
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Try
            ' In cell selection SelectedRows is empty, so handlers that read SelectedRows(0) throw
            ' and log until row selection is restored.
            dgv.SelectionMode = DataGridViewSelectionMode.CellSelect
            dgv.Cursor = Cursors.Cross
        Catch ex As Exception
            AddTextLog(ex.Message, "btnFilter_Click")
        End Try
    End Sub

    Private Sub dgv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv.MouseUp
        ' The cells picked after Filter by... are the filter; releasing the mouse applies it and
        ' brings row selection back.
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
    Private Sub tsmiView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiUsed.Click, tsmiRow.Click, tsmiPhoneBookName.Click, tsmiServerName.Click, tsmiCardID.Click, tsmiChannelID.Click, tsmiChannelName.Click, tsmiHWCid.Click, tsmiCidType.Click, tsmiCallType.Click, tsmiHWCall.Click, tsmiDuration.Click, tsmiSubscriber.Click, tsmiRingCount.Click, tsmiStartSaveMode.Click, tsmiEndSaveMode.Click, tsmiSWCall.Click, tsmiSWCid.Click, tsmiGregorianSaveDate.Click, tsmiPersianSaveDate.Click, tsmiSaveTime.Click, tsmiPath.Click, tsmiWeekDay.Click, tsmiComment.Click, tsmiMDC.Click, tsmiPalseNumber.Click, tsmiCartableName.Click
        Try
            Dim items() As ToolStripMenuItem = {tsmiUsed, tsmiRow, tsmiPhoneBookName, tsmiServerName, tsmiCardID, tsmiChannelID, tsmiChannelName, tsmiHWCid, tsmiCidType, tsmiCallType, tsmiHWCall, tsmiDuration, tsmiSubscriber, tsmiRingCount, tsmiStartSaveMode, tsmiEndSaveMode, tsmiSWCall, tsmiSWCid, tsmiGregorianSaveDate, tsmiPersianSaveDate, tsmiSaveTime, tsmiPath, tsmiWeekDay, tsmiComment, tsmiMDC, tsmiPalseNumber, tsmiCartableName}
            Dim columns() As Integer = {0, 1, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 33, 2}
            Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            dgv.Columns(columns(Array.IndexOf(items, item))).Visible = item.Checked
        Catch ex As Exception
            AddTextLog(ex.Message, "tsmiView_Click")
        End Try
    End Sub

    ''' <summary>
    ''' On the first page, polls for new calls through the worker's online path.
    ''' </summary>
    Private Sub timerOnline_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerOnline.Tick
        If m_iStart = 0 AndAlso Not bw.IsBusy Then
            picUpdate.Visible = True
            bw.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Shows the time spent loading until the worker ends.
    ''' </summary>
    Private Sub timerLoading_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerLoading.Tick
        If bw.IsBusy Then
            picWait.Text = IIf(bIsFarsi, "...بازیابی ", "Loading... ") & GetFormattedTime((Now - startTime).TotalSeconds)
        Else
            timerLoading.Enabled = False
        End If
    End Sub
#End Region

#Region "Backgroundworker"

    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        Try
            connection = m_sql.SimpleConnectToDB(connection)
            ' The timeout is 200 seconds for the sum, count and page queries.
            cmd.CommandTimeout = 200
            cmd.Connection = connection
            ' A non-null argument only reloads the folder table. The sum, count and page queries
            ' are all skipped.
            If (Not e.Argument Is Nothing) Then
                e.Result = New Object
                m_temDB.Clear()
                GoTo LoadCartables
            End If
            cmd.CommandText = m_sSumQuery
            Dim oCount As Object = cmd.ExecuteScalar
            If (Not IsDBNull(oCount) AndAlso Not oCount Is Nothing) Then
                If (oCount = 0) Then
                    oTime = "00:00:00 '"
                Else
                    oTime = GetFormattedTime(oCount)
                End If
            Else
                oTime = "00:00:00 '"
            End If

            cmd.CommandText = m_sCountQuery
            oCount = cmd.ExecuteScalar
            ' In online mode on the first page, nCount is left alone here. It is updated in the
            ' ProgressChanged handler after the merge, so the comparison below always uses the
            ' count of the rows already shown.
            If (timerOnline.Enabled AndAlso m_iStart = 0) Then
                Dim iCount As Long = CLng(oCount)
                Try
                    If (iCount > nCount AndAlso iCount > 0) Then
                        connection = m_sql.SimpleConnectToDB(connection)
                        cmd.CommandTimeout = 200
                        cmd.CommandText = m_sFillQuery & m_sOrder
                        ' Only the newest rows are fetched, by rewriting the TOP clause of the
                        ' ordered page query. For example, with nCount 120 and a current count of
                        ' 125, "SELECT TOP <m_iCount>" becomes "Select Top 5". The replacement
                        ' applies only when the query holds "SELECT TOP ", in any case, followed
                        ' by exactly m_iCount.
                        cmd.CommandText = Replace(cmd.CommandText, "SELECT TOP " & m_iCount.ToString, "Select Top " & (iCount - nCount).ToString, Compare:=CompareMethod.Text)
                        cmd.Connection = connection
                        da.SelectCommand = cmd
                        m_temDB.Clear()
                        da.Fill(m_temDB)

                        ' The row count travels as the progress value. The ProgressChanged handler
                        ' treats any non-zero value as "new rows are in m_temDB" and stores it as
                        ' nCount.
                        bw.ReportProgress(iCount)
                    Else
                        ' With no new rows, the page and folder reloads below are skipped
                        ' entirely. The Tag marks this outcome and is cleared again when rows are
                        ' merged.
                        timerOnline.Tag = "2"
                        Exit Sub
                    End If
                Catch ex As Exception
                    AddTextLog(ex.Message, "bw_DoWork inner")
                End Try
            Else
                nCount = CULng(oCount)
            End If
            ' This is reached on the online path as well, so there the handler first gets the row
            ' count and then 0.
            bw.ReportProgress(0)
        Catch ex As Exception
            AddTextLog(ex.Message, "bw_DoWork in outer")
        End Try


        Try
            connection = m_sql.SimpleConnectToDB(connection)
            cmd.CommandTimeout = 200
            cmd.CommandText = m_sFillQuery & m_sOrder
            cmd.Connection = connection
            da.SelectCommand = cmd
            Dim tbNew As New DataTable
            da.Fill(tbNew)
            ' The CallId key is what lets tb.Rows.Find locate the row when a comment is saved.
            tbNew.PrimaryKey = New DataColumn() {tbNew.Columns("CallId")}
            ' The filled table replaces tb in one step, so the UI thread never reads it empty or
            ' half filled.
            tb = tbNew
        Catch ex As Exception
            ' A failed load leaves tb as Nothing. CellFormatting checks for that before touching
            ' rows.
            tb = Nothing
            MsgBox(ex.Message)
        End Try

LoadCartables:
        Try
            connection = m_sql.SimpleConnectToDB(connection)
            cmd.CommandTimeout = 200
            cmd.CommandText = m_sCartableQuery
            cmd.Connection = connection
            da.SelectCommand = cmd
            tbCartable.Clear()
            da.Fill(tbCartable)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub bw_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bw.ProgressChanged
        Try
            If (e.ProgressPercentage = 0) Then
                Dim curDateTime As DateTime = Now()
                Dim ts As TimeSpan = curDateTime - startTime
                If bIsFarsi Then
                    picWait.Text = GetFormattedTime(ts.TotalSeconds) & "آماده سازی اولیه در "
                Else
                    picWait.Text = "First Data in " & GetFormattedTime(ts.TotalSeconds)
                End If
                timerLoading.Enabled = True
            Else
                SyncLock tb
                    timerOnline.Tag = Nothing
                    ' This runs on the UI thread, so the dataset bound to the grid is changed only
                    ' here and never from DoWork.
                    NorvivexCoDataSet.OfflineCallInfo.Merge(m_temDB)
                    nCount = CULng(e.ProgressPercentage)
                End SyncLock
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "bw_ProgressChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the loaded page: the rows in the grid, the totals in the status strip and the range in
    ''' the caption. A non-null Result only clears the cartable list so it is rebuilt below; the grid
    ''' and totals are left as they were. The cartable list is filled once, every cartable ticked,
    ''' with its id in Tag for CheckQuery.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        Dim bFirstCartables As Boolean = False
        If e.Result IsNot Nothing Then
            lvCartabls.Items.Clear()
        Else
            ' Tag "2" is an online poll that found no new calls; the grid stays as it is.
            If timerOnline.Tag IsNot Nothing AndAlso timerOnline.Tag.ToString = "2" Then
                timerOnline.Tag = Nothing
                picUpdate.Visible = False
                Exit Sub
            End If
            dgv.Cursor = Cursors.WaitCursor
            Try
                ' The selection is remembered only when fewer than 10 rows are selected.
                If dgv.SelectedRows.Count < 10 Then
                    sMarkedCallId.Clear()
                    For i As Integer = 0 To dgv.SelectedRows.Count - 1
                        sMarkedCallId.Add(dgv.SelectedRows(i).Cells(3).Value.ToString)
                    Next
                End If
            Catch ex As Exception
                AddTextLog(ex.Message, "bw_RunWorkerCompleted")
            End Try
            Try
                ' The table is cleared before merging so rows from the previous page do not remain
                ' beside the new ones.
                NorvivexCoDataSet.OfflineCallInfo.Clear()
                NorvivexCoDataSet.OfflineCallInfo.Merge(tb)
            Catch ex As Exception
                AddTextLog(ex.Message, "bw_RunWorkerCompleted merge")
            End Try
            dgv.Cursor = Cursors.Default
            ' The call id, lock and played flags and the ids behind the shown names stay hidden.
            For Each iColumn As Integer In New Integer() {3, 4, 5, 29, 30, 31, 32, 34, 35}
                dgv.Columns(iColumn).Visible = False
            Next
            For Each iColumn As Integer In New Integer() {DgvColumn.CallType, DgvColumn.CIDType, DgvColumn.DayOfweek, DgvColumn.Duration, DgvColumn.EndSaveMode, DgvColumn.StartSaveMode}
                dgv.Columns(iColumn).SortMode = DataGridViewColumnSortMode.Automatic
            Next
            GridChangeUI()
            ' Ok is replaced by Errored when no table came back, and by Warning when it is empty.
            If tb Is Nothing Then
                picStatus.Image = My.Resources.Errored
            ElseIf tb.Rows.Count = 0 Then
                picStatus.Image = My.Resources.Warning
            Else
                picStatus.Image = My.Resources.Ok
            End If
            lblSumTime.Text = oTime
            lblSumTime.Visible = True
            picStatus.Visible = True
            picWait.Visible = False
            Dim sStartRow As String = (m_iStart + 1).ToString
            Dim sLastRow As String = (m_iStart + dgv.Rows.Count).ToString
            Dim sCount As String = nCount.ToString
            If bIsFarsi Then
                ' Only the numbers are localised; the words stay in English.
                Dim ci As New System.Globalization.CultureInfo("fa-IR")
                For j As Integer = 0 To 9
                    sStartRow = sStartRow.Replace(j.ToString, ci.NumberFormat.NativeDigits(j))
                    sLastRow = sLastRow.Replace(j.ToString, ci.NumberFormat.NativeDigits(j))
                    sCount = sCount.Replace(j.ToString, ci.NumberFormat.NativeDigits(j))
                Next
            End If
            Me.Text = "[" & sStartRow & " - " & sLastRow & "] From " & sCount & " Record(s) "
            ' The first page is the newest, so First and Up (newer) are disabled on it; Down and
            ' Last stay enabled while calls remain past this page.
            btnFirst.Enabled = m_iStart > 0
            btnUp.Enabled = m_iStart > 0
            btnDown.Enabled = m_iStart + m_iCount < nCount
            btnLast.Enabled = m_iStart + m_iCount < nCount
        End If

        Try
            If Not spldgv.Panel1Collapsed AndAlso lvCartabls.Items.Count = 0 Then
                For i As Integer = 0 To tbCartable.Rows.Count - 1
                    Dim lvi As New ListViewItem
                    lvi.ForeColor = Color.Black
                    Try
                        lvi.Text = m_sc.GetUTF8(tbCartable.Rows(i).Item("CartableName"))
                        ' If GetColor throws, the item stays black.
                        lvi.ForeColor = NorvivexCoDataBaseManagement.clsSecurityCartabls.GetColor(tbCartable.Rows(i).Item("CartableColor").ToString)
                    Catch ex As Exception
                    End Try
                    lvi.Tag = tbCartable.Rows(i).Item("ID")
                    lvi.Checked = True
                    lvCartabls.Items.Add(lvi)
                Next
                bFirstCartables = lvCartabls.Items.Count > 0
            End If
        Catch ex As Exception
            AddTextLog(ex.Message, "bw_RunWorkerCompleted 2")
        End Try

        timerOnline.Tag = Nothing
        picUpdate.Visible = False
        ' The online timer is turned back on after every completed load, whatever page is shown.
        timerOnline.Enabled = True
        dgv.Visible = True
        Try
            ' Earlier selected rows are found again by their call id.
            For i As Integer = 0 To sMarkedCallId.Count - 1
                For j As Integer = 0 To dgv.Rows.Count - 1
                    If dgv.Rows(j).Cells(3).Value.ToString = sMarkedCallId(i).ToString Then
                        dgv.Rows(j).Selected = True
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
        ' The first load ran before the cartable list existed, so it is run again under the
        ' ticked cartables.
        If bFirstCartables Then
            RefreshData()
        End If
    End Sub

#End Region

End Class
