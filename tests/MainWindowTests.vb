''' <summary>The jobs of the main window that need no other program: jobs 1 to 4, 11 to 13 and 16.</summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Selects by the item's text; a name missing from the list gives IndexOf -1, which clears the
    ''' selection. Returning the form lets the call wrap StartMain.
    ''' </summary>
    Private Shared Function SelectTarget(f As frmMain, name As String) As frmMain
        f.ComboBox2.SelectedIndex = f.ComboBox2.Items.IndexOf(name)
        Return f
    End Function

    <Fact>
    Public Sub StartOpensTheWindowWithTheCataloguesAndTheLastTarget()
        ' An old results file, which the program's start is expected to remove.
        File.WriteAllText("C:\temp\results.txt", "old")
        Dim f = StartMain(New Dictionary(Of String, Object) From {{"targetindex", 42}})

        Assert.StartsWith("Star Adventurer Manual GoTo v.", f.Text)
        ' There are 110 catalogue targets and ten stars in the reference list, and targetindex 42
        ' must reselect M42.
        Assert.Equal(110, f.ComboBox2.Items.Count)
        Assert.Equal("M42", f.ComboBox2.Text)
        Assert.Equal("Sirius - Alpha CMa", SA.stars(19).name)
        Assert.Equal(10, f.ComboBox1.Items.Count)
        Assert.True(f.GroupBox4.Visible)
        Assert.False(File.Exists("C:/temp/results.txt"))
    End Sub

    <Fact>
    Public Sub ChoosingATargetListsTheTenNearestStarsAndComputesTheGoTo()
        Dim f = SelectTarget(StartMain(), "M42")

        ' The declination shows as parts that add up: -6 + 36/60 + 33/3600 = -5.391, the -5 23 27
        ' of the comment below.
        Assert.Equal({"5", "35", "19", "-6", "36", "33"}, {f.TextBox12.Text, f.TextBox11.Text, f.TextBox10.Text, f.TextBox9.Text, f.TextBox8.Text, f.TextBox7.Text})
        Assert.Equal("Great Orion Nebula - HII region", f.Label2.Text)
        Assert.Equal({"Alnilam - Epsilon Ori", "Elnath - Beta Tau", "Bellatrix - Gamma Ori", "Capella - Alpha Aur", "Betelgeuse - Alpha Ori",
                      "Rigel - Beta Ori", "Canopus - Alpha Car", "Aldebaran - Alpha Tau", "Sirius - Alpha CMa", "Adhara - Epsilon CMa"},
                     f.ComboBox1.Items.Cast(Of String)())
        Assert.Equal("Alnilam - Epsilon Ori", f.ComboBox1.Text)
        ' Alnilam 5 36 14 / -1 12 06 to M42 5 35 19 / -5 23 27.
        Assert.Equal({"-0.92", "-4", "11"}, {f.TextBox13.Text, f.TextBox14.Text, f.TextBox15.Text})
        Assert.Equal("N", f.Label23.Text)
        Assert.Equal("1.4", f.Label30.Text)
        Assert.Equal("turns away from N celestial Pole", f.Label31.Text)
        ' Reloading from storage must give 42, so choosing M42 saved its index.
        Settings.Reload()
        Assert.Equal(42, Settings.targetindex)

        ' Near 0 h: the catalogue's first star, Alpheratz, is among the nearest, and so are stars
        ' on the other side of 0 h.
        SelectTarget(f, "M31")
        Assert.Equal({"Diphda - Beta Cet", "Shedar - Alpha Cas", "Ankaa - Alpha Phe", "Alpheratz - Alpha And", "Achernar - Alpha Eri",
                      "Hamal - Alpha Ari", "Markab - Alpha Peg", "Fomalhaut - Alpha PsA", "Polaris - Alpha UMi", "Acamar - Theta1 Eri"},
                     f.ComboBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ChoosingAReferenceStarRecomputesTheGoTo()
        Dim f = SelectTarget(StartMain(), "M42")
        ' The fifth of the nearest stars listed above, Betelgeuse.
        f.ComboBox1.SelectedIndex = 4

        Assert.Equal("Betelgeuse - Alpha Ori", f.ComboBox1.Text)
        Assert.Equal({"5", "55", "12", "7", "24", "26"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text, f.TextBox6.Text, f.TextBox5.Text, f.TextBox4.Text})
        Assert.Equal("0.45", f.Label15.Text)
        Assert.Equal("Orion", f.Label1.Text)
        Assert.Equal("-19.88", f.TextBox13.Text)
        Assert.True(f.GroupBox4.Visible)
    End Sub

    <Fact>
    Public Sub TypingAMountPositionThenCalcGivesTheGoTo()
        Dim f = SelectTarget(StartMain(), "M42")
        ' A key typed in the RA box turns the reference into "Mount Position" and hides the result
        ' until Calc (Button7) is clicked.
        Raise(f.TextBox1, "KeyDown", New KeyEventArgs(Keys.D5))
        f.TextBox1.Text = "5" : f.TextBox2.Text = "0" : f.TextBox3.Text = "0"
        f.TextBox6.Text = "0" : f.TextBox5.Text = "0" : f.TextBox4.Text = "0"

        Assert.Equal("Mount Position", f.ComboBox1.Text)
        Assert.True(f.Button7.Visible)
        Assert.False(f.GroupBox4.Visible)
        f.Button7.PerformClick()

        Assert.True(f.GroupBox4.Visible)
        ' From 5 0 0 to M42 at 5 35 19 is 35 + 19/60 = 35.32 minutes of RA; the declination goes
        ' from 0 to -5 23.
        Assert.Equal({"35.32", "-5", "23"}, {f.TextBox13.Text, f.TextBox14.Text, f.TextBox15.Text})
        Assert.Equal("S", f.Label23.Text)
        Assert.Equal("163.2", f.Label26.Text)
        Assert.Equal("-8 deg. 39'", f.Label43.Text)
        Assert.Equal("-8 deg. 50'", f.Label34.Text)
        f.TextBox3.Text = "30"
        Raise(f.TextBox2, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        f.Button1.PerformClick()
        ' With the mount at 5 0 30, the RA run is 35.32 - 0.5 = 34.82 minutes.
        Assert.Equal("34.82", f.TextBox13.Text)
        ' From 23 h to 5 h 35 m the short way round, across 0 h.
        f.TextBox1.Text = "23"
        f.Button1.PerformClick()
        ' From 23 0 30 to 5 35 19 is 6 h 34 m 49 s, that is 394.82 minutes.
        Assert.Equal("394.82", f.TextBox13.Text)
    End Sub

    <Fact>
    Public Sub TheHemisphereSwapsTheRunDirectionAndIsKeptOnlyWhenConfirmed()
        Dim f = SelectTarget(StartMain(), "M42")
        Using d As New Dialogs("No")
            Raise(f.Label37, "DoubleClick")
        End Using
        ' Answering No keeps the northern hemisphere.
        Assert.Equal("N", f.Label37.Text)

        Using d As New Dialogs("Yes")
            Raise(f.Label37, "DoubleClick")
            Assert.Equal("Do you really want change Emisphere to  S ?", d.Messages.Single())
        End Using
        Assert.Equal("S", f.Label37.Text)
        ' The run-direction label follows the hemisphere, and the choice is saved.
        Assert.Equal("S", f.Label23.Text)
        Assert.Equal("S", Settings.emisphere)
    End Sub

    <Fact>
    Public Sub TheDecCalibrationIsAskedSavedAndUsed()
        Dim f = SelectTarget(StartMain(), "M42")
        Using d As New Dialogs("OK", "3,5")
            Raise(f.Label38, "Click")
        End Using

        ' The comma is read as a decimal point for the label, while the setting keeps the text as
        ' typed. The turns match the 4.19 degrees of declination from Alnilam to M42: 4.19 / 2.95
        ' = 1.42 before, and 4.19 / 3.5 = 1.20 now.
        Assert.Equal("3.5 Deg./Turn", f.Label38.Text)
        Assert.Equal("1.2", f.Label30.Text)
        Assert.Equal("3,5", Settings.DecCalib)

        Using d As New Dialogs("Cancel")
            Raise(f.Label38, "Click")
        End Using
        ' Cancel leaves the label, the turns and the setting untouched.
        Assert.Equal("3.5 Deg./Turn", f.Label38.Text)
        Assert.Equal("1.2", f.Label30.Text)
        Assert.Equal("3,5", Settings.DecCalib)
    End Sub

    <Fact>
    Public Sub SettingsAreKeptAcrossASaveAndAReload()
        Dim f = StartMain()
        Using d As New Dialogs("Yes")
            Raise(f.Label37, "DoubleClick")
        End Using
        SelectTarget(f, "M31")
        Settings.Reload()

        Assert.Equal("S", Settings.emisphere)
        Assert.Equal(31, Settings.targetindex)
        Assert.Equal("localhost", Settings.StellariumURL)
        Assert.Equal("8090", Settings.StellariumPort)
        Assert.Equal("2.95", Settings.DecCalib)
        Assert.Equal("S", StartMain(New Dictionary(Of String, Object) From {{"emisphere", "S"}}).Label37.Text)
    End Sub

    <Fact>
    Public Sub OptionsAreShownSavedAndUsedByTheNextCalculation()
        Dim f = SelectTarget(StartMain(), "M42")
        f.TextBox1.Text = "5" : f.TextBox2.Text = "0" : f.TextBox3.Text = "0"
        f.TextBox6.Text = "0" : f.TextBox5.Text = "0" : f.TextBox4.Text = "0"
        f.Button8.PerformClick()
        Dim options = Application.OpenForms.OfType(Of frmOptions)().Single()
        ' The options form opens with the defaults of its four settings.
        Assert.Equal({"localhost", "8090", "C:\temp", "12"}, {options.TextBox1.Text, options.TextBox2.Text, options.TextBox3.Text, options.TextBox4.Text})

        options.TextBox3.Text = "/tmp/solved"
        options.TextBox4.Text = "24"
        options.Button1.PerformClick()
        ' The key and Calc repeat the Mount Position calculation, which must use the new speed at
        ' once, without a restart.
        Raise(f.TextBox1, "KeyDown", New KeyEventArgs(Keys.D5))
        f.Button7.PerformClick()

        Assert.Equal("-8 deg. 44'", f.Label43.Text)
        Assert.Equal("/tmp/solved", SA.PlateSolvingPath)
        Settings.Reload()
        Assert.Equal("24", Settings.SaSpeedConsole)
        Assert.Equal("/tmp/solved", Settings.PlateSolvingPath)
    End Sub

    <Fact>
    Public Sub DoubleClickOnTheFormWritesTheMessierRowsAndKeepsTheTargets()
        ' Deleted first, so the file read below can only come from the double-click.
        File.Delete("c:\temp\MessierALL.htm")
        Dim f = StartMain()
        Raise(f, "DoubleClick")

        Dim page = File.ReadAllText("c:\temp\MessierALL.htm")
        ' Each "<tr>" removed shortens the page by 4 characters, so the difference divided by 4
        ' counts the rows.
        Assert.Equal(110, (page.Length - page.Replace("<tr>", "").Length) \ 4)
        Assert.Contains("sa2i_b.php?RA=5 35 19&DEC=-6 36 33&trgtname=M42 'target='_self'>M42</a>", page)
        Assert.Equal(f.ComboBox2.Items.Count, SA.NofObj)
    End Sub
End Class
