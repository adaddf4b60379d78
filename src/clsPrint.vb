' Prints a DataGridView as a paged table through a PrintDocument whose BeginPrint and PrintPage
' events the constructor wires here. BeginPrint resets the paging state and sums the printable
' column widths. PrintPage lays out columns on page 1, then each call draws a title, a grey header
' row and as many rows as fit, and ends with DrawFooter. Printable columns are visible text-box
' columns, less the one sharing column 14's header text unless m_bCallCenter is True; that
' column's non-empty value then prints as a full-width band under its row. Callers set
' DataGridView and Server before printing.
Imports System.Drawing.Printing

Public Class clsPrint
    Private m_sServer As String
    Private m_dgv As DataGridView
    Public m_bCallCenter As Boolean = False
    Private WithEvents m_printDoc As PrintDocument
    ''' <summary>
    ''' Drives the printed row numbers: a row prints m_nCount minus its index, so with 50 rows and
    ''' m_nCount = 50 the numbers count down from 50 to 1.
    ''' </summary>
    Public m_nCount As Integer = 0
    Private oStringFormat As StringFormat
    ''' <summary>
    ''' Sum of the printable column widths, filled by BeginPrint and used to scale each column to
    ''' the page width.
    ''' </summary>
    Private nTotalWidth As Int16

    ''' <summary>
    ''' Index of the next grid row to print; it survives between PrintPage calls so each page
    ''' resumes where the last one stopped.
    ''' </summary>
    Private nRowPos As Int16
    ' 2 while the current row's note band is still to be drawn; it carries over to the next page.
    Private nSub As Integer
    ' Rows that page 1 held, for the page total.
    Private nFirstPageRows As Integer
    Private NewPage As Boolean
    Private nPageNo As Int16
    Private sHeader As String = "Records List On "
    Private sUserName As String = " NorvivexContactManager"

    ''' <summary>
    ''' Total width of the printed columns after scaling, set on page 1 and used as the width of
    ''' each note band.
    ''' </summary>
    Private nTotalPageWidth As Int16 = 600
    Private oColumnLefts As ArrayList = New ArrayList()
    Private oColumnWidths As ArrayList = New ArrayList()
    ''' <summary>
    ''' Holds one entry per grid column, printable or not, so it is indexed by grid column index,
    ''' while the left and width lists hold one entry per printed column.
    ''' </summary>
    Private oColumnTypes As ArrayList = New ArrayList()
    ''' <summary>
    ''' The print handlers read this grid, and BeginPrint and PrintPage index column 14, so it must
    ''' be set to a grid with at least 15 columns before printing starts.
    ''' </summary>
    Public Property DataGridView() As Object
        Get
            Return Me.m_dgv
        End Get
        Set(ByVal Value As Object)
            Me.m_dgv = Value
        End Set
    End Property

    Public ReadOnly Property PrintDocument() As Printing.PrintDocument
        Get
            Return m_printDoc
        End Get
    End Property

    Public Property Server() As String
        Get
            Return m_sServer
        End Get
        Set(ByVal value As String)
            m_sServer = value
        End Set
    End Property

    ''' <summary>
    ''' A copy of the grid that holds only its selected rows, in grid order, for printing a selection.
    ''' </summary>
    Public Shared Function SelectedRowsGrid(ByVal dgv As DataGridView) As DataGridView
        ' Turning off AllowUserToAddRows keeps the new-row placeholder out of the copy, so
        ' RowCount counts only real rows.
        Dim printGrid As New DataGridView With {.Font = dgv.Font, .AllowUserToAddRows = False}
        For Each col As DataGridViewColumn In dgv.Columns
            printGrid.Columns.Add(CType(col.Clone(), DataGridViewColumn))
        Next
        ' SelectedRows follows the order in which rows were selected, so sorting by Index restores
        ' the grid's top-to-bottom order.
        For Each row As DataGridViewRow In dgv.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index)
            printGrid.Rows.Add(row.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray)
        Next
        Return printGrid
    End Function

    Public Sub New()
        m_printDoc = New PrintDocument
        AddHandler Me.m_printDoc.BeginPrint, AddressOf Me.PrintDocument1_BeginPrint
        AddHandler Me.m_printDoc.PrintPage, AddressOf Me.PrintDocument1_PrintPage
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Right-aligned, vertically centred text with an ellipsis where a cell is too narrow;
        ' every header and cell uses this format.
        oStringFormat = New StringFormat
        oStringFormat.Alignment = StringAlignment.Far
        oStringFormat.LineAlignment = StringAlignment.Center
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter

        nTotalWidth = 0

        For Each oDataGridViewColumn As DataGridViewColumn In m_dgv.Columns

            If oDataGridViewColumn.Visible = True Then
                If oDataGridViewColumn.GetType Is GetType(DataGridViewTextBoxColumn) Then
                    If m_bCallCenter OrElse oDataGridViewColumn.HeaderText <> m_dgv.Columns(14).HeaderText Then
                        nTotalWidth += oDataGridViewColumn.Width
                    End If
                End If
            End If
        Next

        ' Resetting here lets the same document be previewed and then printed, with each job
        ' starting again at row 0 on page 1.
        nPageNo = 1
        NewPage = True
        nRowPos = 0
        nSub = 0
        oColumnLefts.Clear()
        oColumnTypes.Clear()
        oColumnWidths.Clear()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Static, so the measured header height carries over to later pages, where the layout
        ' block does not run again.
        Static nHeaderHeight As Int16

        If m_dgv Is Nothing Then Return

        ' An unset or empty grid leaves HasMorePages at its default of False, so the job ends
        ' without drawing.
        If m_dgv.Rows.Count <= 0 Then Return
        Dim iY As Int16 = e.MarginBounds.Top

        Dim nWidth As Int16
        Dim nLeftOffset As Int16
        Dim nCount As Int16
        Dim nColumnCount As Long = 0
        Dim nSubHeader As Integer = -1

        nLeftOffset = e.MarginBounds.Left

        ' Column layout is built only on page 1. Later pages reuse the lists that BeginPrint
        ' cleared.
        ' Fonts and colours come from the grid itself: under Mono a column's or a row's
        ' InheritedStyle carries no font.
        If nPageNo = 1 Then

            For Each oDataGridViewColumn As DataGridViewColumn In m_dgv.Columns

                If oDataGridViewColumn.Visible = True Then

                    If oDataGridViewColumn.GetType Is GetType(DataGridViewTextBoxColumn) Then
                        If m_bCallCenter OrElse oDataGridViewColumn.HeaderText <> m_dgv.Columns(14).HeaderText Then
                            ' The expression reduces to column width times margin width over
                            ' nTotalWidth; for example, a 100-wide column in a 400 total on a
                            ' 700-wide margin prints 175 wide.
                            nWidth = CType(Math.Floor(oDataGridViewColumn.Width / nTotalWidth * nTotalWidth * (e.MarginBounds.Width / nTotalWidth)), Int16)
                            If Not m_bCallCenter AndAlso oDataGridViewColumn.HeaderText <> m_dgv.Columns(14).HeaderText Then
                                ' Each printable column overwrites the height with its header text
                                ' measured at its printed width plus 11, so the last printable
                                ' column decides the header-row height.
                                nHeaderHeight = CShort(e.Graphics.MeasureString(oDataGridViewColumn.HeaderText, m_dgv.Font, nWidth).Height + 11)
                                nSubHeader = oColumnWidths.Count
                            Else
                                nHeaderHeight = CShort(e.Graphics.MeasureString(oDataGridViewColumn.HeaderText, m_dgv.Font, nWidth).Height + 11)
                            End If
                            oColumnLefts.Add(nLeftOffset)
                            oColumnWidths.Add(nWidth)
                            nLeftOffset += nWidth
                        End If
                    End If
                End If
                ' Added for every column, outside the filters above, which keeps this list aligned
                ' with grid column indexes.
                oColumnTypes.Add(oDataGridViewColumn.GetType)
            Next
            nLeftOffset -= e.MarginBounds.Left
            nTotalPageWidth = nLeftOffset
        End If

        Dim RowText As String
        ' Only this row's cells drive the loop below, through their column indexes; the drawn
        ' values come from oRow, which is the row being printed.
        Dim oCurrentRow As DataGridViewRow = m_dgv.Rows(0)

        ' Row height used for normal rows; nHeaderHeight is temporarily replaced by a note band's
        ' measured height.
        Dim nTempHeaderHeight As Integer = nHeaderHeight

        While nRowPos < m_dgv.RowCount

            ' If the next band would pass the bottom margin, the page ends here. nRowPos is not
            ' advanced, so the same row starts the next page, with the row height restored.
            If iY + nHeaderHeight + nTempHeaderHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then
                nHeaderHeight = nTempHeaderHeight
                DrawFooter(m_dgv, e, nRowPos)
                NewPage = True
                nPageNo += 1
                e.HasMorePages = True
                Return
            End If

            If NewPage Then
                'Draw Header
                e.Graphics.DrawString(sHeader + m_sServer, New Font(m_dgv.Font, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top - e.Graphics.MeasureString(sHeader, New Font(m_dgv.Font, FontStyle.Bold), e.MarginBounds.Width).Height - 13)

                'New Page Started
                iY = e.MarginBounds.Top

                nCount = 0
                For Each oDataGridViewColumn As DataGridViewColumn In m_dgv.Columns

                    If oDataGridViewColumn.Visible = True Then
                        If oDataGridViewColumn.GetType Is GetType(DataGridViewTextBoxColumn) Then
                            If m_bCallCenter OrElse oDataGridViewColumn.HeaderText <> m_dgv.Columns(14).HeaderText Then
                                e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), New Rectangle(oColumnLefts(nCount), iY, oColumnWidths(nCount), nHeaderHeight))
                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(nCount), iY, oColumnWidths(nCount), nHeaderHeight))
                                e.Graphics.DrawString(oDataGridViewColumn.HeaderText, m_dgv.Font, New SolidBrush(m_dgv.ForeColor), New RectangleF(oColumnLefts(nCount), iY, oColumnWidths(nCount), nHeaderHeight), oStringFormat)
                                nCount += 1
                            End If
                        End If
                    End If
                Next
                NewPage = False
            End If

            ' Advances past whatever was drawn last, whether the header row, a data row or a note
            ' band, since nHeaderHeight still holds that height.
            iY += nHeaderHeight

            nCount = 0
            nColumnCount = 0

            Dim oRow As DataGridViewRow = m_dgv.Rows(nRowPos)
            RowText = ""
            nHeaderHeight = nTempHeaderHeight

            ' Outside call-center mode a non-empty value in column 14 sets nSub to 1, so after the
            ' row's cells are drawn nSub becomes 2 and nRowPos stays put; the next pass over the
            ' same row draws the band.
            If Not m_bCallCenter AndAlso oRow.Cells(14).DataGridView.Columns(14).Visible Then
                nTempHeaderHeight = nHeaderHeight
                RowText = IIf(IsDBNull(oRow.Cells(14).Value), "", oRow.Cells(14).Value)
                If RowText.Length > 0 Then
                    If nSub = 0 Then
                        nSub = 1
                    End If
                End If
            End If
            If nSub = 2 Then
                RowText = IIf(IsDBNull(oRow.Cells(14).Value), "", oRow.Cells(14).Value)
                ' The band is measured at the margin width less 4 and given 11 units of padding,
                ' so a long note grows the band to fit.
                nHeaderHeight = CShort(e.Graphics.MeasureString(RowText, m_dgv.Font, e.MarginBounds.Width - 4).Height + 11)
                e.Graphics.DrawString(RowText, m_dgv.Font, New SolidBrush(m_dgv.ForeColor), New RectangleF(e.MarginBounds.Left, iY, nTotalPageWidth, nHeaderHeight), oStringFormat)
                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(e.MarginBounds.Left, iY, nTotalPageWidth, nHeaderHeight))
                nSub = 0
            Else
                For Each oCell As DataGridViewCell In oCurrentRow.Cells
                    ' The same filter as the layout, apart from the type check, which uses
                    ' oColumnTypes at the grid column index; nColumnCount then picks the printed
                    ' column's position.
                    If m_dgv.Columns(oCell.ColumnIndex).Visible AndAlso (m_bCallCenter OrElse m_dgv.Columns(oCell.ColumnIndex).HeaderText <> m_dgv.Columns(14).HeaderText) Then

                        If oColumnTypes(nCount) Is GetType(DataGridViewTextBoxColumn) Then
                            ' While a note band is pending, the cell at index 27 is not drawn; its
                            ' place stays empty.
                            If Not (nSub <> 0 AndAlso nCount = 27) Then

                                RowText = IIf(IsDBNull(oRow.Cells(nCount).Value), "", oRow.Cells(nCount).Value)

                                If oRow.Cells(nCount).ColumnIndex = ucRecordUsagesList.DgvColumn.Row Then
                                    RowText = m_nCount - oRow.Cells(nCount).RowIndex
                                ElseIf oRow.Cells(nCount).ColumnIndex = ucRecordUsagesList.DgvColumn.Action OrElse oRow.Cells(nCount).ColumnIndex = ucRecordUsagesList.DgvColumn.ActionType Then
                                    ' Both Action columns show text built from the code in cell
                                    ' 12; when cell 12 is DBNull the cell keeps its own value, and
                                    ' when cell 10 equals 1 a fixed label replaces the looked-up
                                    ' text.
                                    If Not IsDBNull(m_dgv.Rows(oRow.Cells(nCount).RowIndex).Cells(12).Value) Then
                                        Dim nAction As Integer = m_dgv.Rows(oRow.Cells(nCount).RowIndex).Cells(12).Value
                                        If Not IsDBNull(m_dgv.Rows(oRow.Cells(nCount).RowIndex).Cells(10).Value) AndAlso m_dgv.Rows(oRow.Cells(nCount).RowIndex).Cells(10).Value = 1 Then
                                            RowText = "پخش حرفه ای"
                                        Else
                                            RowText = ucRecordUsagesList.fAction(nAction)
                                        End If
                                    End If
                                End If

                                ' A Nothing result from the lookup is printed as an empty cell
                                ' rather than passed to DrawString.
                                If RowText Is Nothing Then
                                    RowText = ""
                                End If

                                e.Graphics.DrawString(RowText, m_dgv.Font, New SolidBrush(m_dgv.ForeColor), New RectangleF(oColumnLefts(nColumnCount), iY, oColumnWidths(nColumnCount), nHeaderHeight), oStringFormat)
                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(nColumnCount), iY, oColumnWidths(nColumnCount), nHeaderHeight))
                            End If
                            nColumnCount += 1
                        End If
                    End If
                    nCount += 1
                Next
                nHeaderHeight = nTempHeaderHeight
            End If

            ' A row counts as printed only once its band, if any, is done.
            If nSub = 0 Then
                nRowPos += 1
            Else
                nSub = 2
            End If
        End While
        ' Every row is printed, so this page is the last.
        DrawFooter(m_dgv, e, nRowPos)
        e.HasMorePages = False
    End Sub
    Private Sub DrawFooter(ByRef dgv As DataGridView, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowsPrinted As Integer)
        ' Estimates the page total from the rows that page 1 held. For example, 95 rows at 40 a
        ' page gives "1 of 3" on every page.
        If nPageNo = 1 Then nFirstPageRows = RowsPrinted
        Dim PageNo As String = nPageNo.ToString + " of " + Math.Ceiling(dgv.RowCount / nFirstPageRows).ToString
        ' The fixed name sits 200 units to the left of a right-aligned copy of the page number's
        ' width, on the same line as the date.
        e.Graphics.DrawString(sUserName, dgv.Font, Brushes.Black, e.MarginBounds.Left - 200 + (e.MarginBounds.Width - e.Graphics.MeasureString(PageNo, dgv.Font, e.MarginBounds.Width).Width), e.MarginBounds.Top + e.MarginBounds.Height + 20)

        e.Graphics.DrawString(Now.ToLongDateString + " " + Now.ToShortTimeString, dgv.Font, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + e.MarginBounds.Height + 20)
        ' The page number is centred in the margin width, 11 units below the date line.
        e.Graphics.DrawString(PageNo, dgv.Font, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(PageNo, dgv.Font, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31)
    End Sub
End Class
