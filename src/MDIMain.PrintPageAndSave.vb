' Prints either the chart bitmap or the grid's rows through PrintDocument1, and saves the chart as
' a JPEG or the grid as a CSV file. The print and save menu handlers set one of two paired check
' marks and then start the work, and PrintPage reads those checks to decide what to draw. Grid
' printing runs over several PrintPage calls. The column layout is built on page one into static
' lists, while nPageNo, nRowPos and NewPage carry progress from page to page. A page ends with a
' footer and HasMorePages when the next row will not fit.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Printing


Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    'Declare variables for global use

    Sub PrintDocument1_PrintPage(ByVal sender As Object, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles PrintDocument1.PrintPage

        Dim nHeight As Single
        Dim nWidth As Single
        ' This is a local, so it restarts at zero on each PrintPage call and counts only the rows
        ' drawn on the current page. DrawFooter treats it as the rows-per-page figure.
        Dim nRowCount As Int16

        Dim widthpaper As Single
        Dim heightpaper As Single
        ' These are the bitmap's pixel dimensions, used both as the source rectangle and for the
        ' aspect ratio.
        widthpaper = MyChart.Mybmp.Width
        heightpaper = MyChart.Mybmp.Height


        If PrintGraphicToolStripMenuItem.Checked Then
            nWidth = PrintDocument1.DefaultPageSettings.Bounds.Size.Width



            ' The height is scaled to keep the bitmap's aspect ratio at full paper width. For
            ' example, an 800x600 bitmap on an 850-wide page gets a height of 850*600/800 = 637.5.
            ' The image is drawn from the page origin, not from the margins.
            nHeight = nWidth * heightpaper / widthpaper

            e.Graphics.DrawImage(MyChart.Mybmp, New Rectangle(0, 0, nWidth, nHeight), 0, 0, widthpaper, heightpaper, GraphicsUnit.Pixel)
        End If


        If PrintDataToolStripMenuItem.Checked Then
            ' Static locals keep their values between PrintPage calls and between print jobs. They
            ' are rebuilt only when nPageNo is 1, so a job must start with nPageNo = 1, nRowPos =
            ' 0 and NewPage = True.
            Static oColumnLefts As New ArrayList
            Static oColumnWidths As New ArrayList
            Static oColumnTypes As New ArrayList
            Static nHeadHeight As Int16

            Dim nTop As Int16 = e.MarginBounds.Top
            Dim nLeft As Int16 = e.MarginBounds.Left

            If nPageNo = 1 Then
                nHeadHeight = 0
                oColumnWidths.Clear()
                oColumnLefts.Clear()
                oColumnTypes.Clear()

                For Each oColumn As DataGridViewColumn In frmGrid.DataGridView1.Columns
                    If oColumn.Visible = True Then
                        ' Each visible column gets its share of the margin width. For example, a
                        ' 100-wide column out of an nTotalWidth of 400, on a 650-wide margin, gets
                        ' Floor(162.5) = 162.
                        Dim nColWidth As Int16 = CType(Math.Floor(oColumn.Width / nTotalWidth * e.MarginBounds.Width), Int16)

                        ' The tallest visible column header sets the height of the header and of
                        ' every data row.
                        nHeadHeight = Math.Max(nHeadHeight, e.Graphics.MeasureString(oColumn.HeaderText, oColumn.InheritedStyle.Font, nColWidth).Height + 15)

                        oColumnLefts.Add(nLeft)
                        oColumnWidths.Add(nColWidth)
                        ' This stores the column object's exact runtime type. The later Is
                        ' comparisons match only these exact types, so a subclassed column falls
                        ' through to a border-only cell.
                        oColumnTypes.Add(oColumn.GetType)
                        nLeft += nColWidth
                    End If
                Next
            End If


            ' The grid's last row is never printed. SaveCSV stops at the same row.
            Do While nRowPos < (frmGrid.DataGridView1.Rows.Count - 1)

                Dim oRow As DataGridViewRow = frmGrid.DataGridView1.Rows(nRowPos)

                ' The fit test runs before a row is drawn, on the row's bottom edge. On a page break
                ' nRowPos is not advanced, so the row that did not fit is the first row on the next
                ' page.
                If nTop + 2 * nHeadHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then

                    ' DrawFooter runs only here, at a page break, and uses this page's row count
                    ' to estimate the total number of pages.
                    DrawFooter(e, nRowCount)

                    NewPage = True
                    nPageNo += 1
                    e.HasMorePages = True

                    Return
                Else

                    If NewPage Then

                        ' Draw Header
                        nTop = e.MarginBounds.Top
                        ' This indexes the static layout lists in step with the visible columns,
                        ' the same way as the loop that built them.
                        Dim nCount As Short = 0
                        For Each oColumn As DataGridViewColumn In frmGrid.DataGridView1.Columns
                            If oColumn.Visible = True Then
                                e.Graphics.FillRectangle(Brushes.LightGray, New Rectangle(CType(oColumnLefts(nCount), Integer), nTop, CType(oColumnWidths(nCount), Integer), nHeadHeight))
                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CType(oColumnLefts(nCount), Integer), nTop, CType(oColumnWidths(nCount), Integer), nHeadHeight))
                                Using oBrush As New SolidBrush(oColumn.InheritedStyle.ForeColor)
                                    DrawPrintString(e.Graphics, oColumn.HeaderText, oColumn.InheritedStyle.Font, oBrush, New RectangleF(CType(oColumnLefts(nCount), Integer), nTop, CType(oColumnWidths(nCount), Integer), nHeadHeight), oStringFormat)
                                End Using
                                nCount += 1
                            End If
                        Next
                        NewPage = False

                    End If

                    ' Before this line, nTop is the top of the band just drawn (the header or the
                    ' previous row). Each row therefore takes the next nHeadHeight band.
                    nTop += nHeadHeight
                    Dim nCount2 As Short = 0
                    For Each oCell As DataGridViewCell In oRow.Cells
                        If oCell.Visible = True Then
                            ' Entries in oColumnTypes are indexed by the visible-cell counter.
                            ' This lines up only because the same Visible filter and column order
                            ' were used when the list was built. Other column types, and an image
                            ' cell with no image, get only a border.
                            If oColumnTypes(nCount2) Is GetType(DataGridViewTextBoxColumn) OrElse oColumnTypes(nCount2) Is GetType(DataGridViewLinkColumn) Then

                                If Not IsNothing(oCell.Value) Then
                                    Using oBrush As New SolidBrush(oCell.InheritedStyle.ForeColor)
                                        DrawPrintString(e.Graphics, oCell.Value.ToString, oCell.InheritedStyle.Font, oBrush, New RectangleF(CType(oColumnLefts(nCount2), Integer), nTop, CType(oColumnWidths(nCount2), Integer), nHeadHeight), oStringFormat)
                                    End Using
                                End If

                            ElseIf oColumnTypes(nCount2) Is GetType(DataGridViewButtonColumn) Then

                                ' oButton, oCheckbox and oComboBox must already exist. They are
                                ' drawn off-screen into bitmaps; a cell holding Nothing prints
                                ' empty.
                                oButton.Text = Convert.ToString(oCell.Value)
                                oButton.Size = New Size(CType(oColumnWidths(nCount2), Integer), nHeadHeight)
                                Dim nBitmap As New Bitmap(oButton.Width, oButton.Height)
                                oButton.DrawToBitmap(nBitmap, New Rectangle(0, 0, nBitmap.Width, nBitmap.Height))
                                e.Graphics.DrawImage(nBitmap, New Point(CType(oColumnLefts(nCount2), Integer), nTop))
                                nBitmap.Dispose()

                            ElseIf oColumnTypes(nCount2) Is GetType(DataGridViewCheckBoxColumn) Then

                                oCheckbox.Size = New Size(14, 14)

                                ' A cell holding Nothing converts to False, and DBNull is tested
                                ' first because it cannot be cast to Boolean.
                                oCheckbox.Checked = Not IsDBNull(oCell.Value) AndAlso CType(oCell.Value, Boolean)

                                Dim nBitmap As New Bitmap(CType(oColumnWidths(nCount2), Integer), nHeadHeight)
                                Dim nTempGraphics As Graphics = Graphics.FromImage(nBitmap)
                                nTempGraphics.FillRectangle(Brushes.White, New Rectangle(0, 0, nBitmap.Width, nBitmap.Height))
                                ' The 14x14 box is centred in a white cell-sized bitmap. For
                                ' example, an 80x40 cell places it at (33, 13).
                                oCheckbox.DrawToBitmap(nBitmap, New Rectangle(CType(((nBitmap.Width - oCheckbox.Width) / 2), Integer), CType(((nBitmap.Height - oCheckbox.Height) / 2), Integer), oCheckbox.Width, oCheckbox.Height))
                                e.Graphics.DrawImage(nBitmap, New Point(CType(oColumnLefts(nCount2), Integer), nTop))
                                nTempGraphics.Dispose()
                                nBitmap.Dispose()

                            ElseIf oColumnTypes(nCount2) Is GetType(DataGridViewComboBoxColumn) Then

                                ' The combo box is drawn empty at the full cell size, and the
                                ' value text is then drawn over it.
                                oComboBox.Size = New Size(CType(oColumnWidths(nCount2), Integer), nHeadHeight)
                                Dim nBitmap As New Bitmap(oComboBox.Width, oComboBox.Height)

                                oComboBox.DrawToBitmap(nBitmap, New Rectangle(0, 0, nBitmap.Width, nBitmap.Height))
                                e.Graphics.DrawImage(nBitmap, New Point(CType(oColumnLefts(nCount2), Integer), nTop))
                                nBitmap.Dispose()
                                Using oBrush As New SolidBrush(oCell.InheritedStyle.ForeColor)
                                    ' The text rectangle starts 1 unit in and stops 16 units short
                                    ' of the cell's right edge.
                                    e.Graphics.DrawString(Convert.ToString(oCell.Value), oCell.InheritedStyle.Font, oBrush, New RectangleF(CType(oColumnLefts(nCount2) + 1, Integer), nTop, CType(oColumnWidths(nCount2) - 16, Integer), nHeadHeight), oStringFormatComboBox)
                                End Using


                            ElseIf oColumnTypes(nCount2) Is GetType(DataGridViewImageColumn) AndAlso TypeOf oCell.Value Is Image Then

                                Dim oCellSize As Rectangle = New Rectangle(CType(oColumnLefts(nCount2), Integer), nTop, CType(oColumnWidths(nCount2), Integer), nHeadHeight)
                                Dim oImageSize As Size = CType(oCell.Value, Image).Size
                                ' The image is drawn at its own size and centred, not scaled. For
                                ' example, a 16x16 image in a 100x40 cell lands at offset (42,
                                ' 12). A larger image gets negative offsets and extends past the
                                ' cell.
                                e.Graphics.DrawImage(oCell.Value, New Rectangle(CType(oColumnLefts(nCount2) + CInt((oCellSize.Width - oImageSize.Width) / 2), Integer), nTop + CInt((oCellSize.Height - oImageSize.Height) / 2), oImageSize.Width, oImageSize.Height))

                            End If
                            ' Every visible cell gets a border, whatever its content, after the
                            ' content is drawn.
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CType(oColumnLefts(nCount2), Integer), nTop, CType(oColumnWidths(nCount2), Integer), nHeadHeight))

                            nCount2 += 1
                        End If
                    Next

                End If

                nRowPos += 1
                nRowCount += 1
            Loop

            ' This is reached only once every printable row has been drawn.
            e.HasMorePages = False

        End If

    End Sub

    Private Sub DrawFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowsPerPage As Integer)
        ' For example, a grid with 101 rows and 20 rows on this page reads "n of 6", because
        ' Ceiling(101/20) = 6.
        Dim sPageNo As String = nPageNo.ToString + " of " + Math.Ceiling(frmGrid.DataGridView1.Rows.Count / RowsPerPage).ToString

        ' The footer is centred horizontally, 31 units below the bottom margin.
        ' An empty layout size draws at the point, unbounded.
        DrawPrintString(e.Graphics, sPageNo, frmGrid.DataGridView1.Font, Brushes.Black, New RectangleF(e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(sPageNo, frmGrid.DataGridView1.Font, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31, 0, 0), Nothing)

    End Sub

    ''' <summary>
    ''' DrawString on a printed page. Mono takes a text's own coordinates on a printer's page as
    ''' points, while it converts a translation from the page's units, so the text is moved to its
    ''' place by a translation and drawn at the origin.
    ''' </summary>
    Private Sub DrawPrintString(ByVal g As Graphics, ByVal s As String, ByVal font As Font, ByVal brush As Brush, ByVal layout As RectangleF, ByVal format As StringFormat)
        ' The translation moves the drawing origin to the layout corner, so DrawString is given a
        ' rectangle at (0,0) with only the layout's size.
        g.TranslateTransform(layout.X, layout.Y)
        g.DrawString(s, font, brush, New RectangleF(PointF.Empty, layout.Size), format)
        ' This undoes the same offset, so later drawing on the page is not shifted. It relies on
        ' nothing else changing the transform in between.
        g.TranslateTransform(-layout.X, -layout.Y)
    End Sub


    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click, PrintPreviewToolStripMenuItem.Click
        PrintPreviewDialog1.Document = PrintDocument1
        ' Mono's preview leaves its own controller on the document, and a later Print would draw
        ' into a preview again.
        Dim oController As PrintController = PrintDocument1.PrintController
        PrintPreviewDialog1.ShowDialog()
        PrintDocument1.PrintController = oController


    End Sub

    ''' <summary>
    ''' The two print checks are kept mutually exclusive, so PrintPage draws only the chart in this
    ''' job.
    ''' </summary>
    Private Sub PrintGraphicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintGraphicToolStripMenuItem.Click
        PrintGraphicToolStripMenuItem.Checked = True
        PrintDataToolStripMenuItem.Checked = False

        PrintWithDialog()
    End Sub
    ''' <summary>
    ''' This selects data mode, so PrintPage draws only the grid rows.
    ''' </summary>
    Private Sub PrintDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintDataToolStripMenuItem.Click
        PrintDataToolStripMenuItem.Checked = True
        PrintGraphicToolStripMenuItem.Checked = False

        PrintWithDialog()

    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
    End Sub
    Private Sub SaveGraphicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveGraphicToolStripMenuItem.Click
        SaveGraphicToolStripMenuItem.Checked = True
        SaveDataToolStripMenuItem.Checked = False
        ' SaveJpeg adds the JPEG filter only because this check has just been set.
        SaveJpeg()
    End Sub

    Private Sub SaveJpeg()
        Dim sfdSave As New SaveFileDialog()

        sfdSave.InitialDirectory = OptWorkingFolder

        If SaveGraphicToolStripMenuItem.Checked Then
            sfdSave.Filter = "Jpeg Files (*.jpg)|*.jpg"

        End If


        If sfdSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The data is always written as JPEG, whatever extension the user typed.
            MyChart.Mybmp.Save(sfdSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)

        End If
    End Sub

    Private Sub SaveCSV()
        Dim ii As Integer
        Dim jj As Integer
        Dim sfdSave As New SaveFileDialog()
        Dim strLine As String = ""

        sfdSave.InitialDirectory = OptWorkingFolder

        If SaveDataToolStripMenuItem.Checked Then
            sfdSave.Filter = "CSV Files (*.csv)|*.csv"
        End If

        If sfdSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            ' The condition requires more than one row, because the last row is left out of the
            ' export, as it is in printing.
            If frmGrid.DataGridView1.RowCount > 1 Then
                Using sw As New StreamWriter(sfdSave.FileName, False)

                    'Write columns
                    For ii = 0 To frmGrid.DataGridView1.Columns.Count - 1
                        ' Each header is followed by ", ". For example, headers A and B build "A,
                        ' B, ", which the next line trims to "A, B".
                        strLine = strLine & frmGrid.DataGridView1.Columns(ii).HeaderText & ", "
                    Next
                    strLine = Mid(strLine, 1, strLine.Length - 2)
                    sw.WriteLine(strLine)

                    'Write table data
                    For jj = 0 To frmGrid.DataGridView1.RowCount - 2
                        strLine = ""

                        For ii = 0 To frmGrid.DataGridView1.Columns.Count - 1
                            ' Commas are stripped from values so that a field cannot split into
                            ' extra columns. Nothing and DBNull values become empty strings.
                            strLine = strLine & Replace(Convert.ToString(frmGrid.DataGridView1.Rows(jj).Cells(ii).Value), ",", "") & ", "
                        Next
                        strLine = Mid(strLine, 1, strLine.Length - 2)
                        sw.WriteLine(strLine)

                    Next

                End Using
                Cursor = Cursors.Default
                ' PromptSave is cleared only after a successful write.
                PromptSave = False
            Else
                Cursor = Cursors.Default
                MsgBox("There is no data to save.")
            End If
        End If


    End Sub


End Class
