Public Class StartTests
    <Fact>
    Public Sub TheProgramStartsWithItsThreeWindowsAndNoErrorBox()
        Ui.Run(
            Sub(ui)
                Dim app = LCR.My.MyProject.Application
                Dim title As String = Nothing
                Dim children As String() = Nothing
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 2000}
                AddHandler timer.Tick,
                    Sub()
                        timer.Stop()
                        Dim main As LCR.MDIMain = Application.OpenForms.OfType(Of LCR.MDIMain).Single()
                        title = main.Text
                        children = main.MdiChildren.Where(Function(f) f.Visible).Select(Function(f) f.Text).OrderBy(Function(s) s).ToArray()
                        main.Close()
                    End Sub
                timer.Start()
                app.Run(New String() {})
                Assert.Contains("(Ver:" & app.Info.Version.ToString() & ")", title)
                Assert.Equal({"Graphic", "Grid", "Monitor"}, children)
                Assert.Empty(ui.Boxes)
            End Sub, showMain:=False)
    End Sub
End Class
