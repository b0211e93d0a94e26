''' <summary>Jobs 9 and 10, which hand work to other programs: the browser, and notepad.exe on exit.</summary>
Public Class ExternalTests

    <Fact>
    Public Sub WebOpensAladinLiteOnTheTargetAndOnTheReferenceStar()
        Dim browser As New FakeCommand("xdg-open")
        Dim f = StartMain(New Dictionary(Of String, Object) From {{"targetindex", 42}})
        f.Button3.PerformClick()
        f.Button4.PerformClick()

        Assert.True(WaitFor(Function() File.Exists(browser.Log) AndAlso File.ReadAllLines(browser.Log).Length = 2))
        Assert.Equal({"http://aladin.u-strasbg.fr/AladinLite/?target=M42&fov=6.7", "http://aladin.u-strasbg.fr/AladinLite/?target=eps+Ori&fov=20.0"},
                     File.ReadAllLines(browser.Log).OrderBy(Function(l) l.Length))

        ' With every star listed, the reference is the catalogue's fifth star, Achernar.
        SA.ShowAllStars = True
        Try
            f.ComboBox1.SelectedIndex = 4
            f.Button4.PerformClick()
        Finally
            SA.ShowAllStars = False
        End Try
        Assert.True(WaitFor(Function() File.ReadAllLines(browser.Log).Length = 3))
        Assert.Contains("http://aladin.u-strasbg.fr/AladinLite/?target=alf+Eri&fov=20.0", File.ReadAllLines(browser.Log))
    End Sub

    ''' <summary>
    ''' Clicks the middle of a button of the main window of the program running on the display; the
    ''' point is taken from the same window in this process, laid out with the same fonts.
    ''' </summary>
    Private Shared Sub Click(button As Button)
        Dim p = button.FindForm().PointToClient(button.PointToScreen(New Drawing.Point(button.Width \ 2, button.Height \ 2)))
        Dim xdotool = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ""Star Adventurer Manual GoTo"" mousemove --window %1 " & p.X & " " & p.Y & " click 1") With {.UseShellExecute = False})
        Assert.True(xdotool.WaitForExit(20000))
        Threading.Thread.Sleep(500)
    End Sub

    <Fact>
    Public Sub CopyTwiceThenExitKeepsTwoLinesAndOpensThemInNotepad()
        Dim f = StartMain()
        Dim notepad As New FakeCommand("notepad.exe")
        Dim program = Process.Start(New ProcessStartInfo("mono", Path.Combine(Application.StartupPath, "SAManualGoTo.exe")) With {.UseShellExecute = False})
        Try
            Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ""Star Adventurer Manual GoTo""") With {.UseShellExecute = False}).WaitForExit(20000)
            Threading.Thread.Sleep(2000)
            Click(f.Button12)
            Click(f.Button12)
            Click(f.Button2)
            Assert.True(program.WaitForExit(20000))
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
        Assert.True(WaitFor(Function() File.Exists(notepad.Log)))
        Assert.EndsWith("results.txt", File.ReadAllText(notepad.Log).Trim())
        Dim lines = File.ReadAllLines("C:\temp\results.txt")
        Assert.Equal(2, lines.Length)
        ' The program keeps settings of its own: at a first start its target is M1.
        Assert.StartsWith("M1 | Alnilam - Epsilon Ori | 0 deg. 26'( 0h 1.68min ) | ", lines(0))
        Assert.Equal(lines(0), lines(1))
    End Sub
End Class
