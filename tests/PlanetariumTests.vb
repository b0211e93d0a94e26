''' <summary>
''' Jobs 5 to 8: the planetarium's remote control and SIMBAD, both answered by a local server with
''' responses recorded from Stellarium (Italian labels) and pages in SIMBAD's layout.
''' </summary>
Public Class PlanetariumTests
    Implements IDisposable

    ''' <summary>
    ''' Field initialisers run before New, so the server, which is also the web proxy, already has
    ''' its port when the main window is started with it as StellariumPort.
    ''' </summary>
    Private ReadOnly server As New LocalServer()
    Private ReadOnly main As frmMain

    Private Const SimbadPage As String = "<pre>Basic data :" & vbLf & "3C 273 --  Quasar" & vbLf & "ICRS coord. (ep=J2000) :" & vbLf &
        "<TT>" & vbLf & "12 29 06.70 +02 03 08.6 <SPAN>(Optical)</SPAN>" & vbLf & "</TT></pre>"

    Sub New()
        main = StartMain(New Dictionary(Of String, Object) From {{"StellariumPort", server.Port.ToString()}})
    End Sub

    ''' <summary>
    ''' Clears the default proxy and closes the listener, so no later request reaches this server.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        server.Dispose()
    End Sub

    ''' <summary>
    ''' Clicks Search while every dialog is answered with OK, and returns the messages answered; an
    ''' empty list means no dialog appeared.
    ''' </summary>
    Private Function Search(name As String) As List(Of String)
        main.TextBox16.Text = name
        Using d As New Dialogs("OK")
            main.Button5.PerformClick()
            Return d.Messages
        End Using
    End Function

    ''' <summary>
    ''' RA hours, minutes and seconds, then declination degrees, minutes and seconds.
    ''' </summary>
    Private Function Target() As String()
        Return {main.TextBox12.Text, main.TextBox11.Text, main.TextBox10.Text, main.TextBox9.Text, main.TextBox8.Text, main.TextBox7.Text}
    End Function

    <Fact>
    Public Sub SearchTakesThePlanetariumsObjectAsTarget()
        ' Only the exact query for M 31 is answered; any other request gets a 404.
        server.Answer = Function(q) If(q = "/api/objects/info?name=M 31", LocalServer.Recorded("m31.html"), Nothing)

        Assert.Empty(Search("M 31"))
        Assert.Equal("M 31", main.ComboBox2.Text)
        ' The found object is added after the 110 catalogue targets.
        Assert.Equal(111, main.ComboBox2.Items.Count)
        Assert.Equal({"0", "42", "45", "41", "16", "21"}, Target())
        Assert.Equal("M 31 - NGC 224 - PGC 2557 - UGC 454", main.Label2.Text)
        Assert.Equal("Diphda - Beta Cet", main.ComboBox1.Text)
        Assert.True(main.GroupBox4.Visible)
        Assert.True(main.Button6.Visible)
    End Sub

    <Theory>
    <InlineData("AD/Déc (J2000.0):")>
    <InlineData("RA/Dec (J2000.0):")>
    Public Sub SearchReadsTheFrenchAndEnglishLabels(label As String)
        ' The recorded page has the Italian label; it is swapped here to check the other
        ' languages.
        server.Answer = Function(q) LocalServer.Recorded("m31.html").Replace("AR/Dec (J2000.0):", label)

        Assert.Empty(Search("M 31"))
        Assert.Equal({"0", "42", "45", "41", "16", "21"}, Target())
    End Sub

    <Fact>
    Public Sub ASouthernDeclinationIsTakenAsTheProgramAddsItUp()
        server.Answer = Function(q) LocalServer.Recorded("m31.html").Replace("+41°16'21.3", "-0°30'00.0")

        Assert.Empty(Search("M 31"))
        ' -0 30 00 shows as -1 30 0, whose parts add up to -1 + 30/60 = -0.5; the object's stored
        ' degrees and minutes must add up the same way.
        Assert.Equal({"-1", "30", "0"}, Target().Skip(3))
        Assert.Equal("-0.50", Format(SA.MObjects(111).DEC.deg + SA.MObjects(111).DEC.m / 60, "0.00"))
    End Sub

    <Fact>
    Public Sub SearchFallsBackToSimbadForANameThePlanetariumDoesNotKnow()
        ' The planetarium query gets a 404, so the program must try SIMBAD, which is answered with
        ' a page in SIMBAD's layout.
        server.Answer = Function(q) If(q.StartsWith("/simbad/sim-id?Ident=3C 273"), SimbadPage, Nothing)

        Assert.Equal({"Error searching Stellarium", "Trying to search on SIMBAD database"}, Search("3C 273"))
        Assert.Equal("3C 273", main.ComboBox2.Text)
        ' 06.70 seconds rounds to 7 and 08.6 rounds to 9.
        Assert.Equal({"12", "29", "7", "2", "3", "9"}, Target())
        Assert.Equal("Quasar", main.Label2.Text)
    End Sub

    <Fact>
    Public Sub SearchSaysObjectNotFoundWhenNeitherKnowsIt()
        server.Answer = Function(q) If(q.StartsWith("/simbad/"), "<html>Identifier not found in the database : Zorglub</html>", Nothing)

        ' With SIMBAD answering, " Not Found " is one more message; once the server is gone, it is
        ' not.
        Assert.Equal({"Error searching Stellarium", "Trying to search on SIMBAD database", " Not Found ", "Object not found"}, Search("Zorglub"))
        Assert.Equal(110, main.ComboBox2.Items.Count)
        Assert.False(main.Button6.Visible)

        ' SIMBAD out of reach, as at a telescope with no network.
        server.Dispose()
        Assert.Equal({"Error searching Stellarium", "Trying to search on SIMBAD database", "Object not found"}, Search("Zorglub"))
        Assert.Equal(110, main.ComboBox2.Items.Count)
    End Sub

    <Fact>
    Public Sub SaveAppendsTheTargetToMyTargetsAndTheNextStartListsIt()
        Dim myTargets = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SAManualGoTo", "MyTargets.txt")
        File.Delete(myTargets)
        ' Every request gets the M 31 page.
        server.Answer = Function(q) LocalServer.Recorded("m31.html")
        Search("M 31")
        main.Button6.PerformClick()

        ' One line holding the name, the six coordinate parts and the description, each followed
        ' by "|".
        Assert.Equal("M 31|0 42 45 41 16 21|M 31 - NGC 224 - PGC 2557 - UGC 454|", File.ReadAllLines(myTargets).Single())
        ' Index 111, one past the catalogue, selects the saved target at the next start.
        Dim again = StartMain(New Dictionary(Of String, Object) From {{"targetindex", 111}})
        Assert.Equal("M 31", again.ComboBox2.Text)
        Assert.Equal({"0", "42", "45", "41", "16", "21"}, {again.TextBox12.Text, again.TextBox11.Text, again.TextBox10.Text, again.TextBox9.Text, again.TextBox8.Text, again.TextBox7.Text})
        File.Delete(myTargets)
    End Sub

    <Fact>
    Public Sub TheSelectedObjectBecomesTheTarget()
        ' Only the status query is answered; its recorded selection is the Orion Nebula, with
        ' Italian labels.
        server.Answer = Function(q) If(q = "/api/main/status", LocalServer.Recorded("status.json"), Nothing)
        main.Button11.PerformClick()

        Assert.Equal("Grande Nebulosa di Orione (Nebulosa di Orione - Orion A)", main.ComboBox2.Text)
        Assert.Equal(main.ComboBox2.Text, main.TextBox16.Text)
        Assert.Equal({"5", "35", "19", "-6", "36", "33"}, Target())
        Assert.Equal("Regione H II", main.Label2.Text)
        Assert.True(main.Button6.Visible)
    End Sub

    <Theory>
    <InlineData("AR/Dec (J2000.0):")>
    <InlineData("RA/Dec (J2000.0):")>
    Public Sub TheViewBecomesTheMountPosition(label As String)
        server.Answer = Function(q) If(q = "/api/main/status", LocalServer.Recorded("status.json").Replace("AR/Dec (J2000.0):", label), Nothing)
        main.Button9.PerformClick()

        ' The raw text is shown as received. The mount fields round 18.70 s to 19, and -5 23 27.1
        ' becomes -6 36 33, whose parts add up to -6 + 0.6 + 0.0092 = -5.391.
        Assert.Equal({"5h35m18.70s", "-5°23'27.1"}, {main.Label40.Text, main.Label41.Text})
        Assert.Equal({"5", "35", "19", "-6", "36", "33"}, {main.TextBox1.Text, main.TextBox2.Text, main.TextBox3.Text, main.TextBox6.Text, main.TextBox5.Text, main.TextBox4.Text})
        Assert.StartsWith("Grande Nebulosa di Orione (Nebulosa di Orione - Orion A)", main.ComboBox1.Text)
        Assert.Equal("RA/DEC from Stellarium", main.Label1.Text)
        Assert.True(main.GroupBox4.Visible)
    End Sub

    <Fact>
    Public Sub NothingSelectedOrNoPlanetariumLeavesTheTargetsAsTheyAre()
        ' The default Answer gives a 404 for every request, so this click must report both the
        ' connection error and the missing selection.
        Using d As New Dialogs("OK")
            main.Button11.PerformClick()
            Assert.Equal({" Error connecting to Stellarium Server", " No object selected in Stellarium"}, d.Messages)
        End Using
        Assert.Equal(110, main.ComboBox2.Items.Count)
        ' An empty selection and view must bring no dialog, and both position labels show "??".
        server.Answer = Function(q) "{""selectioninfo"":"""",""view"":{}}"
        Using d As New Dialogs("OK")
            main.Button9.PerformClick()
            Assert.Empty(d.Messages)
        End Using
        Assert.Equal({"??", "??"}, {main.Label40.Text, main.Label41.Text})
    End Sub
End Class
