''' <summary>
''' File > Print and Print Preview: PrintDocument1's pages, through the print dialog to a printer
''' (the PDF printer of CUPS) and through the preview dialog.
''' </summary>
Public Class PrintTests
    Private Shared Sub OpenRows(ByVal ui As Ui, ByVal count As Integer)
        ui.OpenLog({Ui.NormalHeader}.Concat(Enumerable.Range(1, count).Select(
            Function(i) i & ", 2026/12/15, 10:" & (i \ 60).ToString("00") & ":" & (i Mod 60).ToString("00") & ", Cs, 1000, 4." & (i Mod 10) & ", uF, -89.2953, 81.3008, 0.0123, 33.8628, 4.935, 4.465")).ToArray())
    End Sub

    ''' <summary>The preview's pages, as the preview dialog shows them.</summary>
    Private Shared Function Preview(ByVal ui As Ui) As Bitmap()
        Dim pages As Bitmap() = Nothing
        ui.OnDialog = Function(f)
                          Dim dialog = TryCast(f, PrintPreviewDialog)
                          If dialog Is Nothing Then Return False
                          Dim control = dialog.PrintPreviewControl
                          If Not ui.WaitUntil(Function() control.StartPage >= 0 AndAlso PageInfos(control) IsNot Nothing, 10000) Then Return False
                          pages = PageInfos(control).Select(Function(p) New Bitmap(p.Image)).ToArray()
                          dialog.Close()
                          Return True
                      End Function
        ui.Main.PrintPreviewToolStripMenuItem.PerformClick()
        Return pages
    End Function

    Private Shared Function PageInfos(ByVal control As PrintPreviewControl) As Printing.PreviewPageInfo()
        Dim field = GetType(PrintPreviewControl).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            First(Function(x) x.FieldType Is GetType(Printing.PreviewPageInfo()))
        Return CType(field.GetValue(control), Printing.PreviewPageInfo())
    End Function

    ''' <summary>The box that holds the page's ink.</summary>
    Private Shared Function InkBox(ByVal page As Bitmap) As Rectangle
        Dim left = page.Width, top = page.Height, right = -1, bottom = -1
        For y = 0 To page.Height - 1 Step 2
            For x = 0 To page.Width - 1 Step 2
                Dim p = page.GetPixel(x, y)
                If p.A > 0 AndAlso p.GetBrightness() < 0.9 Then
                    left = Math.Min(left, x) : right = Math.Max(right, x)
                    top = Math.Min(top, y) : bottom = Math.Max(bottom, y)
                End If
            Next
        Next
        Return Rectangle.FromLTRB(left, top, right, bottom)
    End Function

    ''' <summary>Cancels the print dialog that Print Graphic and Print Data open.</summary>
    Private Shared Function CancelPrint(ByVal f As Form) As Boolean
        If TypeOf f Is PrintPreviewDialog Then Return False
        Ui.Click(f, "Cancel")
        Return True
    End Function

    <Fact>
    Public Sub PrintPreviewShowsTheChartAcrossThePageOrTheTablesPages()
        Ui.Run(
            Sub(ui)
                OpenRows(ui, 3)
                ' Print > Print Graphic picks the chart (its print dialog is cancelled here).
                ui.OnDialog = AddressOf CancelPrint
                ui.Main.PrintGraphicToolStripMenuItem.PerformClick()
                Dim pages = Preview(ui)
                ' The chart keeps its shape and spans the page's width (Mono draws previews at 3/4 scale).
                Dim ink = InkBox(pages.Single())
                Dim chart = LCR.DE5000PubFun.MyChart.Mybmp
                Assert.InRange(ink.Width / ink.Height, 0.9 * chart.Width / chart.Height, 1.1 * chart.Width / chart.Height)
                Assert.InRange(ink.Width, pages(0).Width * 0.7, pages(0).Width)
                Assert.True(ink.Top < 20)

                OpenRows(ui, 100)
                ui.OnDialog = AddressOf CancelPrint
                ui.Main.PrintDataToolStripMenuItem.PerformClick()
                pages = Preview(ui)
                Assert.InRange(pages.Length, 2, 10)
                ' Every page starts with the header row; full pages end with the "N of M" footer
                ' below the margin, the last page where its rows end.
                Dim boxes = pages.Select(Function(p) InkBox(p)).ToArray()
                Assert.True(boxes.All(Function(b) b.Top < 40))
                Assert.True(boxes.Take(pages.Length - 1).All(Function(b) b.Bottom > pages(0).Height - 60))
                Assert.True(boxes.Last().Bottom < boxes(0).Bottom)
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintDataGoesThroughThePrintDialogToThePrinter()
        Dim pdfs = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Directory.CreateDirectory(pdfs)
        Dim before = Directory.GetFiles(pdfs).ToList()
        Ui.Run(
            Sub(ui)
                OpenRows(ui, 100)
                ui.Forms.frmGrid.DataGridView1.Columns("Theta Value").Visible = False
                ' A Print Preview first: the print after it still goes to the printer.
                ui.OnDialog = AddressOf CancelPrint
                ui.Main.PrintDataToolStripMenuItem.PerformClick()
                Assert.NotNull(Preview(ui))
                ui.OnDialog = Function(f)
                                  Ui.Click(f, "OK")
                                  Return True
                              End Function
                ui.Main.PrintDataToolStripMenuItem.PerformClick()
                Assert.Empty(ui.Boxes)
            End Sub)
        Dim pdf As String = Nothing
        Dim until = DateTime.Now.AddSeconds(30)
        Do Until pdf IsNot Nothing Or DateTime.Now > until
            Threading.Thread.Sleep(500)
            pdf = Directory.GetFiles(pdfs).Except(before).FirstOrDefault(Function(f) f.EndsWith(".pdf") AndAlso New FileInfo(f).Length > 0)
        Loop
        Assert.NotNull(pdf)
        Threading.Thread.Sleep(1000)
        ' The printer gets the table's pages: the header, the rows' values but the hidden column's, and the footer.
        Dim info = Process.Start(New ProcessStartInfo("pdfinfo", """" & pdf & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Assert.Matches("Pages:\s+[2-9]", info)
        Dim text = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        For Each value In {"Index", "Reading", "2026/12/15", "10:01:40", "4.7", "81.3008", "33.8628", "4.935", "1 of "}
            Assert.Contains(value, text)
        Next
        Assert.DoesNotContain("-89.2953", text)
    End Sub
End Class
