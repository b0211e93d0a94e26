''' <summary>
''' Computes the RA and DEC differences from a reference position to a target and turns them into a
''' direction, a rate, a timed run with its angle, and a number of DEC turns. Reference coordinates
''' come from a star picked in ComboBox1, from typed values, from Stellarium's status page, or from
''' a plate-solve result that Timer1 polls. Target coordinates come from ComboBox2's MObjects list,
''' which Stellarium or SIMBAD lookups can extend. Picking a target ranks the ten stars nearest it
''' in RA into NearStars and refills ComboBox1; that selection then fills the reference boxes and
''' runs calcola. calcola reads the twelve coordinate boxes and the shared EMISPHERE, saSpeedConsole
''' and DecCalib, and leaves Decturns and TextBox13 for Button12_Click to record. Editing any
''' coordinate box hides GroupBox4, which clears the shown differences until calcola runs again.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Converts an RA given as hours, minutes and seconds into minutes of time: 5 h 30 m 30 s gives
    ''' 300 + 30 + 0.5 = 330.5. The seconds divide as floating point, so their fraction survives
    ''' into the Single result.
    ''' </summary>
    Function GetMinFromRA(hh As Integer, mm As Integer, ss As Integer) As Single
        Return hh * 60 + mm + ss / 60
    End Function

    ''' <summary>
    ''' Same conversion for a declination, into arcminutes: 10° 30' 30" gives 600 + 30 + 0.5 =
    ''' 630.5.
    ''' </summary>
    Function GetArcminFromDec(deg As Integer, am As Integer, ass As Integer) As Single
        Return deg * 60 + am + ass / 60
    End Function

    ''' <summary>
    ''' Recomputes from whatever the coordinate boxes hold now.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        calcola()
    End Sub

    ''' <summary>
    ''' Reads the reference from TextBox1-3 (RA) and TextBox6, 5, 4 (DEC), and the target from
    ''' TextBox12, 11, 10 and TextBox9, 8, 7. It writes the differences to TextBox13-15, fills the
    ''' result labels, and shows GroupBox4. Val turns an empty or non-numeric box into 0, so a
    ''' missing field counts as zero. Decturns is a shared field that Button12_Click reads later.
    ''' </summary>
    Sub calcola()

        Dim RA1 As Single = 0
        Dim DEC1 As Single = 0
        Dim RA2 As Single = 0
        Dim DEC2 As Single = 0
        Dim deltaRA As Single = 0
        Dim deltaDEC As Single = 0
        Dim degperhour As Single = 0
        Dim degpersec As Single = 0
        ' Added to SaStepX or subtracted from it, depending on the direction of travel, so the two
        ' directions need different run times.
        Dim primarystepx As Single = 1 / 60 'Arcmin
        Dim SaStepX As Single = 0
        Dim secsToRun As Single = 0
        Dim PrimSecToRun As Single
        Dim Sasteps As Single


        RA1 = GetMinFromRA(Val(TextBox1.Text), Val(TextBox2.Text), Val(TextBox3.Text))
        RA2 = GetMinFromRA(Val(TextBox12.Text), Val(TextBox11.Text), Val(TextBox10.Text))
        deltaRA = RA2 - RA1


        ' The expression reduces to SaSpeedConsole / 15, so a console speed of 1 gives about
        ' 0.0667. SaSpeedConsole here and the saSpeedConsole set in frmMain_Load are the same
        ' member, because Visual Basic names ignore case.
        SaStepX = 60 * SaSpeedConsole / 15 / 60   'arcminute per sec.


        ' Brings deltaRA into -720..720 minutes, the short way round the 1440-minute day. From
        ' 23h50m (1430) to 0h10m (10), the raw -1420 becomes +20.
        Do While deltaRA < -720
            deltaRA = deltaRA + 1440
        Loop
        Do While deltaRA > 720
            deltaRA = deltaRA - 1440
        Loop

        DEC1 = GetArcminFromDec(Val(TextBox6.Text), Val(TextBox5.Text), Val(TextBox4.Text))
        DEC2 = GetArcminFromDec(Val(TextBox9.Text), Val(TextBox8.Text), Val(TextBox7.Text))
        ' DEC difference converted from arcminutes to degrees: 630 - 480 = 150 arcmin gives 2.5.
        deltaDEC = (DEC2 - DEC1) / 60 ' to Degree

        Dim decm As Double
        ' Signed arcminute part of deltaDEC: 2.25° gives 15, and -2.5° gives -30.
        decm = (deltaDEC - Math.Truncate(deltaDEC)) * 60

        ' TextBox13 keeps the RA change in minutes with two decimals, and Button12_Click parses
        ' this text back. The DEC is split into whole degrees, truncated toward zero so the sign
        ' stays with them, and rounded unsigned arcminutes: -2.5° shows -2 and 30.
        TextBox13.Text = Format(deltaRA, "#0.00")
        TextBox14.Text = Format(Math.Truncate(deltaDEC), "")
        TextBox15.Text = Format(Math.Abs(Int(decm + 0.5)), "")


        ' Sign applied when the RA change is turned into degrees below; with -1, a positive
        ' deltaRA gives a negative angle.
        Dim myDir As Integer = -1

        ' The hemisphere and the sign of deltaRA pick the direction label and the rate, with the N
        ' and S labels swapped between hemispheres. A deltaRA of exactly 0 takes the Else
        ' branches. One direction adds primarystepx to SaStepX and the other subtracts it; with
        ' SaStepX at 0.0667, the divisors give Sasteps of 12 and 20.
        If EMISPHERE = "N" Then

            If deltaRA > 0 Then
                Label23.Text = "S"
                degperhour = 4.62
                Sasteps = 1 / (SaStepX + primarystepx)
            Else
                Label23.Text = "N"
                degperhour = 5.45
                ' When SaSpeedConsole is 0.25, SaStepX equals primarystepx, and this Single
                ' division by zero gives infinity rather than raising an error.
                Sasteps = 1 / (SaStepX - primarystepx)
            End If
        Else

            If deltaRA > 0 Then
                Label23.Text = "N"
                degperhour = 4.62
                Sasteps = 1 / (SaStepX + primarystepx)
            Else
                Label23.Text = "S"
                degperhour = 5.45
                Sasteps = 1 / (SaStepX - primarystepx)
            End If

        End If


        ' Absolute product of the RA change and the chosen rate, shown with one decimal in
        ' Label26: 20 minutes at 4.62 gives 92.4.
        degpersec = Math.Abs(deltaRA * degperhour)

        ' Run time as the RA change times Sasteps: 20 minutes at 12 gives 240.
        secsToRun = Math.Abs(deltaRA * Sasteps)

        ' Rescales the run time by the console speed over 60: 240 at speed 1 gives 4, which is
        ' shown below as degrees and minutes.
        PrimSecToRun = saSpeedConsole * secsToRun / 60

        Label26.Text = Format(degpersec, "###0.0")

        ' Knob turns for the DEC change, kept signed in the shared Decturns. The sign chooses the
        ' wording, with zero counted as away, and Label30 shows the size only.
        Decturns = deltaDEC / DecCalib
        If Decturns > 0 Then
            Label31.Text = " turns towards the N celestial Pole"
        Else
            Label31.Text = "turns away from N celestial Pole"
        End If
        Label30.Text = Format(Math.Abs(Decturns), "##0.0")

        ' RA change converted to degrees at 15 degrees per hour, which is deltaRA / 4, then
        ' negated by myDir: 22 minutes gives -5.5. PrimSecToRun takes a negative sign whenever
        ' lbrd is negative, so both labels agree in direction.
        Dim lbrd As Single = myDir * (15 * deltaRA / 60)
        If lbrd < 0 Then
            PrimSecToRun = PrimSecToRun * -1
        End If


        Dim ghs As Double
        Dim gms As Double
        Dim lh As Double
        Dim lm As Double

        ' Whole degrees truncated toward zero, and the unsigned minutes of the remainder: -5.5
        ' gives -5 and 30, shown as -5 deg. 30'. The #0 format rounds the minutes.
        ghs = Math.Truncate(lbrd)
        gms = Math.Abs((lbrd - ghs) * 60)


        ' Same split for the rescaled run time: 4.25 gives 4 and 15.
        lh = Math.Truncate(PrimSecToRun)
        lm = Math.Abs((PrimSecToRun - lh) * 60)


        Label34.Text = Format(ghs, "##0") + " deg. " + Format(gms, "#0") + "'"

        Label43.Text = Format(lh, "##0") + " deg. " + Format(lm, "#0") + "'"

        ' Made visible last, after TextBox13-15 are written; GroupBox4_VisibleChanged clears them
        ' only when the box is hidden.
        GroupBox4.Visible = True

    End Sub


    Private Sub TextBox6_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Saves settings, opens the results file in Notepad when Button12_Click wrote to it this
        ' session, then End stops the application at once. frmMain_Closing repeats the same steps.
        My.Settings.Save()
        If ResultObj Then
            Process.Start("notepad.exe", "C:\temp\results.txt")
        End If
        End
    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        ' Any edit to a coordinate box hides the result panel, and GroupBox4_VisibleChanged then
        ' clears TextBox13-15, so Button12_Click never reads a difference left over from older
        ' inputs.
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox3.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox6_TextChanged_1(sender As System.Object, e As System.EventArgs) Handles TextBox6.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox5_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox5.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox4_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox4.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox12_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox12.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox11_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox11.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox10_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox10.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox9_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox9.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox8_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox8.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub TextBox7_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox7.TextChanged
        GroupBox4.Visible = False
    End Sub

    Private Sub GroupBox4_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub GroupBox4_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles GroupBox4.VisibleChanged
        ' Only the hide transition clears the fields. While they are empty, Val in Button12_Click
        ' reads the RA change as 0.
        If GroupBox4.Visible = False Then
            TextBox13.Text = ""
            TextBox14.Text = ""
            TextBox15.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Creates the SAManualGoTo folder under the user's application data folder and keeps its path
    ''' in MyTargets. It then restores settings, fills both combo boxes, and positions the form.
    ''' </summary>
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        path += "\SAManualGoTo"

        If System.IO.Directory.Exists(path) = False Then
            My.Computer.FileSystem.CreateDirectory(path)
        End If
        MyTargets = path


        Dim numero As Double = 0.5
        Dim strNumero As String


        ' 0.5 formatted with the current culture; its second character is the decimal separator, a
        ' dot or a comma.
        strNumero = numero.ToString
        Dim cVers As String = Application.ProductVersion
        Me.Text = Me.Text + " v." + cVers

        DecimalSeparator = Mid(strNumero, 2, 1)
        ' Both calls run before the loops below, which read stars and MObjects up to NofStars and
        ' NofObj.
        GetStars()
        GetTargets()
        MyTargetIndex = My.Settings("targetindex")
        EMISPHERE = My.Settings("emisphere")
        StellariumPort = My.Settings("StellariumPort")
        StellariumURL = My.Settings("StellariumURL")
        PlateSolvingPath = My.Settings("PlateSolvingPath")

        ' Val accepts only a dot as decimal point, so stored commas are replaced first.
        ' saSpeedMult expresses the speed as a multiple of 0.25, so 1 gives 4.
        saSpeedConsole = Val(My.Settings("SaSpeedConsole").replace(",", "."))
        saSpeedMult = saSpeedConsole / 0.25

        DecCalib = Val(My.Settings("DecCalib").replace(",", "."))

        Label38.Text = Format(DecCalib, "") + " Deg./Turn"
        Label37.Text = EMISPHERE


        ' Both lists are read from index 1, so combo item k matches array slot k + 1; the
        ' SelectedIndex handlers rely on this.
        For ii = 1 To NofStars
            ComboBox1.Items.Add(stars(ii).name)
        Next
        For ii = 1 To NofObj
            ComboBox2.Items.Add(MObjects(ii).name)
        Next

        ' Only an index within 1..NofObj is restored. Setting SelectedIndex raises
        ' ComboBox2_SelectedIndexChanged, which replaces the full star list in ComboBox1 with the
        ' ten nearest stars and, through ComboBox1's handler, runs calcola.
        If MyTargetIndex > 0 And MyTargetIndex <= NofObj Then
            ComboBox2.SelectedIndex = MyTargetIndex - 1
        End If

        ' Places the form on the primary screen's working area before it is shown.
        Call form_center(Me)

        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(Me.Button8, " Change paramenters")

        ' Removes the previous session's results file; the empty Catch lets loading go on when the
        ' file or folder is absent.
        Try
            My.Computer.FileSystem.DeleteFile("C:\temp\results.txt")
        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Fills the reference boxes from the chosen star and recomputes. With ShowAllStars False the
    ''' list holds NearStars from ComboBox2_SelectedIndexChanged, otherwise the full stars array, so
    ''' the same index reads a different array. MyStarN or MyStar keeps the choice for
    ''' Button4_Click.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim ii As Integer

        ii = ComboBox1.SelectedIndex + 1
        If ShowAllStars = False Then
            MyStarN = NearStars(ii)
            MyStarIndexN = ii
            TextBox1.Text = Format(NearStars(ii).RA.h, "")
            TextBox2.Text = Format(NearStars(ii).RA.m, "")
            TextBox3.Text = Format(NearStars(ii).RA.s, "")

            TextBox6.Text = Format(NearStars(ii).DEC.deg, "")
            TextBox5.Text = Format(NearStars(ii).DEC.m, "")
            TextBox4.Text = Format(NearStars(ii).DEC.s, "")
            Label1.Text = NearStars(ii).Description
            Label15.Text = NearStars(ii).mag
            Label15.Visible = True
            Label35.Text = "Magn:"
        Else

            MyStar = stars(ii)
            MyStarIndex = ii


            TextBox1.Text = Format(stars(ii).RA.h, "")
            TextBox2.Text = Format(stars(ii).RA.m, "")
            TextBox3.Text = Format(stars(ii).RA.s, "")

            TextBox6.Text = Format(stars(ii).DEC.deg, "")
            TextBox5.Text = Format(stars(ii).DEC.m, "")
            TextBox4.Text = Format(stars(ii).DEC.s, "")
            Label1.Text = stars(ii).Description + " - " + stars(ii).UrlName
            Label15.Text = stars(ii).mag
            Label15.Visible = True
            Label35.Text = "Magn:"
        End If

        ' Button7 is needed only after hand edits, which the KeyDown handlers flag.
        Button7.Visible = False
        calcola()

    End Sub

    ''' <summary>
    ''' Fills the target boxes, then ranks stars by RA distance from the target into
    ''' NearStars(1..10) and lists them in ComboBox1. Only RA decides the ranking; each star's DEC
    ''' difference is stored but never compared.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

        ' Target selection

        Dim ii As Integer

        ii = ComboBox2.SelectedIndex + 1

        MyTarget = MObjects(ii)
        MyTargetIndex = ii


        TextBox12.Text = Format(MObjects(ii).RA.h, "")
        TextBox11.Text = Format(MObjects(ii).RA.m, "")
        TextBox10.Text = Format(MObjects(ii).RA.s, "")

        TextBox9.Text = Format(MObjects(ii).DEC.deg, "")
        TextBox8.Text = Format(MObjects(ii).DEC.m, "")
        TextBox7.Text = Format(MObjects(ii).DEC.s, "")

        Label2.Text = MObjects(ii).Description

        '---------------------------------------------------------------------------------

        Dim RA1 As Single
        Dim RA2 As Single
        Dim dRA As Single

        Dim ministar As Integer

        Dim olddra As Single
        Dim dDEC As Single


        Dim DEC1 As Single = 0
        Dim DEC2 As Single = 0


        ' Seeds the search with star 1, using its unwrapped RA distance as the first minimum. The
        ' loop below overwrites stars(1).tRADiff and tDECdiff, so only dRA and NearStars(1) from
        ' these lines carry forward.
        RA1 = GetMinFromRA(stars(1).RA.h, stars(1).RA.m, stars(1).RA.s)
        RA2 = GetMinFromRA(MObjects(ii).RA.h, MObjects(ii).RA.m, MObjects(ii).RA.s)
        dRA = Math.Abs(RA2 - RA1)

        stars(1).tRADiff = RA2 - RA1

        ministar = 1
        ' ReDim makes slots 0..10; only 1..10 are filled and listed.
        ReDim NearStars(10)

        NearStars(1) = stars(1)

        DEC1 = GetArcminFromDec(stars(1).DEC.deg, stars(1).DEC.m, stars(1).DEC.s)
        DEC2 = GetArcminFromDec(MObjects(1).DEC.deg, MObjects(1).DEC.m, MObjects(1).DEC.s)
        dDEC = (DEC2 - DEC1) / 60

        stars(1).tDECdiff = dDEC


        ' Stores every star's RA difference from the target, the short way round 0 h, and its DEC
        ' difference; the ranking loop below reads tRADiff, so this pass must run first.
        For istar As Integer = 1 To NofStars

            RA1 = GetMinFromRA(stars(istar).RA.h, stars(istar).RA.m, stars(istar).RA.s)
            RA2 = GetMinFromRA(MObjects(ii).RA.h, MObjects(ii).RA.m, MObjects(ii).RA.s)

            DEC1 = GetArcminFromDec(stars(istar).DEC.deg, stars(istar).DEC.m, stars(istar).DEC.s)
            DEC2 = GetArcminFromDec(MObjects(ii).DEC.deg, MObjects(ii).DEC.m, MObjects(ii).DEC.s)

            ' Wraps the difference into -720..720 minutes without loops. For target 10 and star
            ' 1430: -1420 + 2160 = 740, 740 Mod 1440 = 740, and 740 - 720 = 20.
            stars(istar).tRADiff = (RA2 - RA1 + 2160) Mod 1440 - 720
            stars(istar).tDECdiff = (DEC2 - DEC1) / 60


            Dim DRA1 As Single
            DRA1 = Math.Abs(stars(istar).tRADiff)


            ' Strictly smaller, so on a tie the earlier star keeps the first slot.
            If DRA1 < dRA Then
                ministar = istar
                dRA = DRA1
                NearStars(1) = stars(ministar)

            End If

        Next

        olddra = dRA

        ' Each slot takes the star nearest in RA whose distance is larger than the previous pick's.
        ' The strict > passes over a star at exactly the same distance as the previous pick.
        For ns As Integer = 2 To 10

            ' Star 1 and Single.MaxValue are the fallback. If no star lies farther than olddra,
            ' the slot keeps star 1 and olddra becomes Single.MaxValue, so every later slot is
            ' star 1 too. This happens when fewer than ten distinct distances exist.
            NearStars(ns) = stars(1)
            ministar = 1
            dRA = Single.MaxValue

            For istar As Integer = 1 To NofStars

                Dim DRA1 As Single
                DRA1 = Math.Abs(stars(istar).tRADiff)

                If DRA1 > olddra Then

                    If DRA1 < dRA Then
                        ministar = istar
                        dRA = DRA1
                        NearStars(ns) = stars(ministar)
                    End If
                End If

            Next

            NearStars(ns) = stars(ministar)

            olddra = dRA

        Next

        ' After Clear the list has no selection, so setting index 0 raises
        ' ComboBox1_SelectedIndexChanged, which loads the first entry and runs calcola.
        ComboBox1.Items.Clear()
        For jj = 1 To 10
            ComboBox1.Items.Add(NearStars(jj).name)
        Next

        ComboBox1.SelectedIndex = 0

        ' The target index is written to disk at once, not only on close.
        My.Settings("targetindex") = MyTargetIndex
        My.Settings.Save()

        ' Resets the add-object buttons and clears the search text. Button5_Click and
        ' Button11_Click set these again after they select a new target, because this handler runs
        ' inside their SelectedIndex assignment.
        Button5.Visible = True
        Button6.Visible = False
        TextBox16.Text = ""

    End Sub


    ''' <summary>
    ''' With no parent, places the form 1/20 of the free width from the left and centred vertically
    ''' in the working area. A 1920 x 1040 area and an 800 x 600 form give x = 56 and y = 220. The
    ''' Integer assignments round the divided values.
    ''' </summary>
    Public Sub form_center(frm As Form, Optional parent As Form = Nothing)
        Dim x As Integer
        Dim y As Integer
        Dim rc As Rectangle

        If parent IsNot Nothing Then
            rc = parent.ClientRectangle
            x = rc.Width - frm.Width + parent.Left
            y = rc.Height - frm.Height + parent.Top
        Else
            rc = Screen.PrimaryScreen.WorkingArea
            x = rc.Width - frm.Width
            y = rc.Height - frm.Height
        End If

        x = x / 20
        y = y / 2
        ' set the position for left/top borders
        frm.StartPosition = FormStartPosition.Manual
        ' remember, a form is a point relative to the parent container
        frm.Location = New Point(x, y)
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' The target name goes into the query without escaping.
        NavigateWebURL("http://aladin.u-strasbg.fr/AladinLite/?target=" + MyTarget.name + "&fov=6.7", "default")
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        ' Uses the same ShowAllStars switch as ComboBox1_SelectedIndexChanged to pick whose
        ' UrlName to open, with a wider field than Button3.
        Dim st As String = MyStar.UrlName
        If ShowAllStars = False Then
            st = MyStarN.UrlName
        End If

        NavigateWebURL("http://aladin.u-strasbg.fr/AladinLite/?target=" + st + "&fov=20.0", "default")

    End Sub

    Private Sub TextBox2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseDown
        Button1.Visible = True
    End Sub

    Private Sub TextBox16_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox16.TextChanged

    End Sub

    ''' <summary>
    ''' Looks up the name in TextBox16 in Stellarium and, when that returns empty, in SIMBAD. Both
    ''' return coordinates and a description separated by a bar. The coordinates are split on
    ''' spaces, with the DEC parts read from positions 3 to 5. A found object is appended to
    ''' MObjects and selected.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click

        Dim ss As String

        Me.Cursor = Cursors.WaitCursor
        ss = GetStellariumObject(TextBox16.Text)
        Me.Cursor = Cursors.Default

        Dim einserito As Boolean

        If Not ss = "" Then

            einserito = True

            Dim items() As String = Split(ss, "|")
            NofObj = NofObj + 1
            ' ReDim Preserve grows the array by one, so the new object sits at NofObj and matches
            ' the item added last to ComboBox2.
            ReDim Preserve MObjects(NofObj)

            MObjects(NofObj).name = TextBox16.Text
            MObjects(NofObj).Description = items(1)

            Dim items1() As String = Split(items(0), " ")

            MObjects(NofObj).RA.h = Val(items1(0))
            MObjects(NofObj).RA.m = Val(items1(1))
            ' Seconds are rounded to the nearest whole value: 17.6 gives 18.
            MObjects(NofObj).RA.s = Int(Val(items1(2)) + 0.5)

            MObjects(NofObj).DEC.deg = Val(items1(3))
            MObjects(NofObj).DEC.m = Val(items1(4))
            MObjects(NofObj).DEC.s = Int(Val(items1(5)) + 0.5)

            ComboBox2.Items.Add(MObjects(NofObj).name)
            ' Selecting the item runs ComboBox2_SelectedIndexChanged, which clears TextBox16 and
            ' resets the buttons, so the name and the button swap below must come after it.
            ComboBox2.SelectedIndex = ComboBox2.Items.Count - 1
            TextBox16.Text = MObjects(NofObj).name

        Else
            MsgBox("Trying to search on SIMBAD database")
            Me.Cursor = Cursors.WaitCursor
            ss = GetSimbadObject(TextBox16.Text)
            Me.Cursor = Cursors.Default

            If Not ss = "" Then

                einserito = True

                Dim items() As String = Split(ss, "|")
                NofObj = NofObj + 1
                ReDim Preserve MObjects(NofObj)

                MObjects(NofObj).name = TextBox16.Text
                MObjects(NofObj).Description = items(1)

                Dim items1() As String = Split(items(0), " ")

                MObjects(NofObj).RA.h = Val(items1(0))
                MObjects(NofObj).RA.m = Val(items1(1))
                MObjects(NofObj).RA.s = Int(Val(items1(2)) + 0.5)

                MObjects(NofObj).DEC.deg = Val(items1(3))
                MObjects(NofObj).DEC.m = Val(items1(4))
                MObjects(NofObj).DEC.s = Int(Val(items1(5)) + 0.5)

                ComboBox2.Items.Add(MObjects(NofObj).name)
                ComboBox2.SelectedIndex = ComboBox2.Items.Count - 1
                TextBox16.Text = MObjects(NofObj).name

            Else
                MsgBox("Object not found")
            End If
        End If

        If einserito = True Then
            Button5.Visible = False
            Button6.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Writes the current target as one record, name, six coordinate parts, description and
    ''' more-info joined by bars. The coordinates come from the target boxes and the text from the
    ''' last object in MObjects. The record is built before TextBox16 is cleared, so it keeps the
    ''' name; the selected object and ComboBox2's text are renamed to the same text.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click

        Button5.Visible = True
        Button6.Visible = False

        Dim obj As String = TextBox16.Text + "|" + TextBox12.Text + " " + TextBox11.Text + " " + TextBox10.Text + " " + TextBox9.Text + " " + TextBox8.Text + " " + TextBox7.Text
        obj = obj + "|" + MObjects(NofObj).Description + "|" + MObjects(NofObj).MoreInfo

        ComboBox2.Text = TextBox16.Text
        MObjects(ComboBox2.SelectedIndex + 1).name = TextBox16.Text

        TextBox16.Text = ""

        AppendObject(obj)


    End Sub

    Private Sub frmMain_DoubleClick(sender As Object, e As System.EventArgs) Handles MyBase.DoubleClick
        PutMessierHTM()
    End Sub

    Private Sub Label37_Click(sender As System.Object, e As System.EventArgs) Handles Label37.Click

    End Sub

    ''' <summary>
    ''' Proposes the other hemisphere, with any value other than N switching to N, and keeps it only
    ''' on Yes; on No the old value is put back. The new value is stored in My.Settings and reaches
    ''' disk at the next Save, as on close.
    ''' </summary>
    Private Sub Label37_DoubleClick(sender As System.Object, e As System.EventArgs) Handles Label37.DoubleClick

        Dim oldEM As String

        oldEM = EMISPHERE

        If EMISPHERE = "N" Then
            EMISPHERE = "S"
        Else
            EMISPHERE = "N"
        End If


        Dim result As MsgBoxResult = MsgBox("Do you really want change Emisphere to  " + EMISPHERE + " ?", MsgBoxStyle.YesNo)
        If result = MsgBoxResult.Yes Then
            My.Settings("emisphere") = EMISPHERE
            Label37.Text = EMISPHERE
            calcola()
        Else
            EMISPHERE = oldEM
        End If
    End Sub

    Private Sub Label34_Click(sender As System.Object, e As System.EventArgs) Handles Label34.Click

    End Sub


    Private Sub Label38_Click(sender As System.Object, e As System.EventArgs) Handles Label38.Click
        Dim ss As String
        ' Cancel returns an empty string and keeps the calibration. The raw text, comma included,
        ' goes into the settings; Load applies the same comma replacement.
        ss = InputBox("Your DEC calibration in Deg./Turn :", Format(DecCalib, ""), Format(DecCalib, ""))
        If ss = "" Then Exit Sub
        My.Settings("DecCalib") = ss
        ss = ss.Replace(",", ".")
        DecCalib = Val(ss)
        Label38.Text = Format(DecCalib, "") + " Deg./Turn"
        calcola()
    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Typing into a reference box marks the position as entered by hand. The star name is
    ''' replaced, and Button7 appears because TextChanged only hides the results and does not
    ''' recompute.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ComboBox1.Text = "Mount Position"
        Button7.Visible = True
        Label1.Text = "..."
    End Sub

    Private Sub Button2_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Button2.KeyUp

    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        calcola()
    End Sub


    Private Sub TextBox10_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyDown
        ComboBox1.Text = "Mount Position"
        Button7.Visible = True
        Label1.Text = "..."
    End Sub

    Private Sub TextBox3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        ComboBox1.Text = "Mount Position"
        Button7.Visible = True
        Label1.Text = "..."
    End Sub

    Private Sub TextBox6_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        ComboBox1.Text = "Mount Position"
        Button7.Visible = True
        Label1.Text = "..."
    End Sub

    Private Sub TextBox5_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        ComboBox1.Text = "Mount Position"
        Button7.Visible = True
        Label1.Text = "..."
    End Sub

    Private Sub TextBox4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        ComboBox1.Text = "Mount Position"
        Button7.Visible = True
        Label1.Text = "..."
    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        ComboBox1.Text = "Mount Position"
        Button7.Visible = True
        Label1.Text = "..."
    End Sub


    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' The cursor is reset even when the lookup fails, since GetStellariumStatus catches its own
    ''' errors and reports them.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Me.Cursor = Cursors.WaitCursor
        GetStellariumStatus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Label40_Click(sender As System.Object, e As System.EventArgs) Handles Label40.Click

    End Sub

    ''' <summary>
    ''' Where the planetarium's page holds its J2000 coordinates label, or 0 when it has none. The
    ''' Italian, French and English labels are tried in turn, and label is set to the one found.
    ''' </summary>
    Function FindCoordinatesLabel(page As String, ByRef label As String) As Integer
        Dim at As Integer = 0
        ' The caller's variable is itself the loop variable, so after Exit For it holds the label
        ' that matched.
        For Each label In {"AR/Dec (J2000.0):", "AD/Déc (J2000.0):", "RA/Dec (J2000.0):"}
            at = InStr(page, label)
            If at > 0 Then Exit For
        Next
        Return at
    End Function

    ''' <summary>
    ''' Reads the planetarium's status page and fills the reference boxes. A missing marker passes
    ''' Left or Mid a zero or negative argument, which throws, so the Catch reports any parse failure
    ''' as a connection error.
    ''' </summary>
    Sub GetStellariumStatus()

        Dim cStellariumPos As String
        Dim cNotUsed As String
        Dim label_RA As String
        Dim label_DEC As String


        Dim stellariumAdress As String
        ' StellariumURL and StellariumPort come from the settings loaded in frmMain_Load.
        stellariumAdress = "http://" + StellariumURL + ":" + StellariumPort + "/api/main/status"

        Dim response As System.Net.HttpWebResponse = Nothing

        Label40.Text = "..."
        Label41.Text = "..."

        Try
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(stellariumAdress)
            response = request.GetResponse()

            ' stream object to read the file  
            Dim objDotNetStreamReader As New IO.StreamReader(response.GetResponseStream)

            ' read the file till the end  
            Dim fileString As String = objDotNetStreamReader.ReadToEnd()

            ' close the object  
            objDotNetStreamReader.Close()

            Dim sl, sl2 As Integer

            cStellariumPos = " Stellarium Position "
            ' The text between the first <h2> and </h2> names the position. The cut also moves the
            ' start of every later search past the heading.
            sl = InStr(fileString, "<h2>")
            If sl > 0 Then
                fileString = Mid(fileString, sl + 4)
                sl2 = InStr(fileString, "</h2>")
                cStellariumPos = Mid(fileString, 1, sl2 - 1)
            End If

            cNotUsed = "..."

            ' After the Italian magnitude marker, which is 12 characters long, the value is read
            ' from inside the next <b> tag.
            sl = InStr(fileString, "Magnitudine:")
            If sl > 0 Then
                fileString = Mid(fileString, sl + 12)
                sl = InStr(fileString, "<b>")
                fileString = Mid(fileString, sl + 3)
                sl2 = InStr(fileString, "</b>")
                cNotUsed = Mid(fileString, 1, sl2 - 1)
            End If


            Dim asearch As String = ""
            sl = FindCoordinatesLabel(fileString, asearch)
            If sl = 0 Then
                Label40.Text = "??"
                Label41.Text = "??"
                Exit Sub
            End If

            ' The coordinates run from after the label to the first backslash, and split on a
            ' slash into RA and DEC text.
            fileString = Mid(fileString, sl + Len(asearch))
            fileString = Trim(fileString)
            sl2 = InStr(fileString, "\")

            Dim items() As String = Split(Strings.Left(fileString, sl2 - 1), "/")

            ' Label41 receives the full DEC text before label_DEC is cut below; the DecAdded call
            ' reads it back from there.
            label_RA = items(0)
            label_DEC = items(1)
            Label40.Text = label_RA
            Label41.Text = label_DEC


            ' ore
            sl = InStr(label_RA, "h")
            ' Splits an RA such as 5h35m17.3s at each unit letter into 5, 35 and the seconds 17.3,
            ' which are rounded to 17.
            Dim lRAh As String = Strings.Left(label_RA, sl - 1)
            label_RA = Mid(label_RA, sl + 1)

            ' minuti
            sl = InStr(label_RA, "m")
            Dim lRAm As String = Strings.Left(label_RA, sl - 1)
            label_RA = Mid(label_RA, sl + 1)

            ' secondi
            sl = InStr(label_RA, "s")
            Dim lRAs As String = Int(Val(Strings.Left(label_RA, sl - 1)) + 0.5).ToString


            TextBox1.Text = lRAh
            TextBox2.Text = lRAm
            TextBox3.Text = lRAs


            ' gradi
            sl = InStr(label_DEC, "°")
            ' Only the text after the degree sign is kept here; the degrees and sign come from
            ' DecAdded applied to the full text in Label41.
            label_DEC = Mid(label_DEC, sl + 1)


            ' minuti
            sl = InStr(label_DEC, "'")
            Dim lDECm As String = Strings.Left(label_DEC, sl - 1)
            label_DEC = Mid(label_DEC, sl + 1)

            ' secondi
            Dim lDECs As String = Int(Val(label_DEC) + 0.5).ToString


            ' Val reads the leading number of what remains after the minutes, so 28.4 rounds to
            ' 28. DecAdded's result must hold three space-separated parts for dms(0) to dms(2).
            Dim dms() As String = Split(DecAdded(Label41.Text, lDECm, lDECs), " ")
            TextBox6.Text = dms(0)
            TextBox5.Text = dms(1)
            TextBox4.Text = dms(2)


            ComboBox1.Text = cStellariumPos
            Label15.Text = cNotUsed

            Label1.Text = "RA/DEC from Stellarium"


            ' Writing the boxes hid GroupBox4; calcola refills and shows it.
            calcola()


        Catch exception As Exception

            MsgBox(" Error connecting to Stellarium Server")

        End Try

    End Sub


    ''' <summary>
    ''' Fetches the SIMBAD identifier page into a file and extracts the J2000 coordinates as
    ''' space-separated text, which Button5_Click splits on spaces. Returns "" when the page cannot
    ''' be fetched or "(ep=J2000)" is absent.
    ''' </summary>
    Function GetSimbadObject(ObjectName As String) As String


        Dim s As String
        Dim sl As Integer
        Dim ris As String
        Dim cIdent As String

        ' The page passes through a fixed file. The name is escaped before it joins the base
        ' address held in simbad.
        If Not DownloadFile(simbad & Uri.EscapeDataString(ObjectName), "C:\temp\pippo.txt") Then Return ""


        s = My.Computer.FileSystem.ReadAllText("C:\temp\pippo.txt")

        ' The identifier is read after Basic data : and the next --, skipping four characters,
        ' taking up to 200 characters and stopping at the next line feed. Without the marker,
        ' cIdent stays unassigned.
        sl = InStr(s, "Basic data :")

        If sl > 0 Then
            cIdent = Mid(s, sl)

            sl = InStr(cIdent, "--")

            cIdent = Mid(cIdent, sl + 4, 200)

            sl = InStr(cIdent, vbLf)
            cIdent = Mid(cIdent, 1, sl - 1)

            Debug.Print("IDENT: ", cIdent)

        End If

        sl = InStr(s, "(ep=J2000)")
        If sl = 0 Then
            MsgBox(" Not Found ")
            ris = ""
            GoTo ended
        End If

        ' Adding 11 skips the ten-character marker and one more character. The coordinates start
        ' five characters after <TT> and end before <SPAN, with any line break cut off; with no
        ' <SPAN, s becomes empty.
        s = Mid(s, sl + 11, 200)
        sl = InStr(s, "<TT>")
        s = Mid(s, sl + 5, 500)

        sl = InStr(s, "<SPAN")
        If sl > 0 Then
            s = Mid(s, 1, sl - 1)
        Else
            s = ""
        End If

        sl = InStr(s, vbLf)
        If sl > 0 Then s = Mid(s, 1, sl - 1)

        sl = InStr(s, vbCrLf)
        If sl > 0 Then s = Mid(s, 1, sl - 1)


        Dim radec() As String = Split(s, " ")
        ' The RA parts pass through as text and DecAdded builds the DEC parts; cIdent follows the
        ' bar as the description.
        ris = radec(0) + " " + radec(1) + " " + radec(2) + " " + DecAdded(radec(3), radec(4), radec(5)) + " |" + cIdent
ended:

        Return ris

    End Function

    ''' <summary>
    ''' Asks Stellarium's object-info endpoint for the escaped name and returns the coordinates, a
    ''' bar and the info text. On a failed request or parse it shows a message and returns an empty
    ''' string, which sends Button5_Click on to SIMBAD.
    ''' </summary>
    Function GetStellariumObject(objSearchName As String) As String


        Dim ris As String = ""

        Dim stellariumAdress As String
        stellariumAdress = "http://" + StellariumURL + ":" + StellariumPort + "/api/objects/info?name=" + Uri.EscapeDataString(objSearchName)

        Dim response As System.Net.HttpWebResponse = Nothing


        Try
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(stellariumAdress)
            response = request.GetResponse()

            ' stream object to read the file  
            Dim objDotNetStreamReader As New IO.StreamReader(response.GetResponseStream)

            ' read the file till the end  
            Dim fileString As String = objDotNetStreamReader.ReadToEnd()

            ' close the object  
            objDotNetStreamReader.Close()

            Dim sl, sl2 As Integer

            Dim cIdent As String = ""
            Dim cInfo As String = ""

            ' The heading holds the name and, after a <br> or <br /> break, extra info; that
            ' second part becomes the description.
            sl = InStr(fileString, "<h2>")
            If sl > 0 Then
                fileString = Mid(fileString, sl + 4)
                sl2 = InStr(fileString, "</h2>")
                cIdent = Mid(fileString, 1, sl2 - 1)

                Dim items1() As String = Split(cIdent, "<br>")
                If items1.Length < 2 Then
                    items1 = Split(cIdent, "<br />")
                End If

                cIdent = items1(0)
                If items1.Length > 1 Then
                    cInfo = items1(1)
                End If
            End If

            Dim asearch As String = ""
            sl = InStr(fileString, "Magnitudine:")
            ' The magnitude value is not returned; this block only moves the search start past it.
            If sl > 0 Then
                fileString = Mid(fileString, sl + 12)
                sl = InStr(fileString, "<b>")
                fileString = Mid(fileString, sl + 3)
                sl2 = InStr(fileString, "</b>")
                Dim cmagn As String = Mid(fileString, 1, sl2 - 1)
            End If

            sl = FindCoordinatesLabel(fileString, asearch)
            If sl = 0 Then
                MsgBox("Cannot read data from Stellarium")
                Return ris
            End If

            ' Here the coordinates end at the first <br, not at a backslash as in the status
            ' parsers.
            fileString = Mid(fileString, sl + Len(asearch))
            fileString = Trim(fileString)
            sl2 = InStr(fileString, "<br")

            Dim items() As String = Split(Strings.Left(fileString, sl2 - 1), "/")

            Dim cRa As String = items(0)
            Dim [cDEC] As String = items(1)

            ' hour
            sl = InStr(cRa, "h")
            Dim cRAh As String = Strings.Left(cRa, sl - 1)
            Dim cRah2 As String = Mid(cRa, sl + 1)

            ' minuti
            sl = InStr(cRah2, "m")
            Dim cRAm As String = Strings.Left(cRah2, sl - 1)
            Dim cRAm2 As String = Mid(cRah2, sl + 1)

            ' secondi
            sl = InStr(cRAm2, "s")
            Dim cRAs As String = Int(Val(Strings.Left(cRAm2, sl - 1)) + 0.5).ToString


            ' gradi
            sl = InStr([cDEC], "°")
            Dim cdecd2 As String = Mid([cDEC], sl + 1)

            ' minuti
            sl = InStr(cdecd2, "'")
            Dim cdecm As String = Strings.Left(cdecd2, sl - 1)
            Dim cdecm2 As String = Mid(cdecd2, sl + 1)

            ' secondi
            Dim cdecs As String = Int(Val(cdecm2) + 0.5).ToString

            ris = cRAh + " " + cRAm + " " + cRAs + " "
            ris = ris + DecAdded([cDEC], cdecm, cdecs) + " |" + cInfo

        Catch exception As Exception

            MsgBox("Error searching Stellarium")

        End Try

        Return ris

    End Function

    ''' <summary>
    ''' Reads the object currently selected in Stellarium from the status endpoint. It returns name,
    ''' coordinates, type and info as four bar-separated fields, which Button11_Click reads as
    ''' items(0) to items(3). On any failure it shows a message and returns an empty string.
    ''' </summary>
    Function GetStellariumTRGT() As String

        Dim ris As String

        Dim stellariumAdress As String
        stellariumAdress = "http://" + StellariumURL + ":" + StellariumPort + "/api/main/status"

        Dim response As System.Net.HttpWebResponse = Nothing

        ris = ""

        Try
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(stellariumAdress)
            response = request.GetResponse()

            ' stream object to read the file  
            Dim objDotNetStreamReader As New IO.StreamReader(response.GetResponseStream)

            ' read the file till the end  
            Dim fileString As String = objDotNetStreamReader.ReadToEnd()

            ' close the object  
            objDotNetStreamReader.Close()

            Dim sl, sl2 As Integer

            Dim ctarget As String = ""
            Dim [ctype] As String = ""
            Dim cinfo As String = ""

            sl = InStr(fileString, "<h2>")
            If sl > 0 Then
                fileString = Mid(fileString, sl + 4)
                sl2 = InStr(fileString, "</h2>")
                ctarget = Mid(fileString, 1, sl2 - 1)

                Dim items1() As String = Split(ctarget, "<br>")
                If items1.Length < 2 Then
                    items1 = Split(ctarget, "<br />")
                End If

                ctarget = items1(0)
                If items1.Length > 1 Then
                    cinfo = items1(1)
                End If
            End If

            Dim asearch As String
            ' The type is looked for under the Italian label first, then the English one. Its text
            ' starts 9 characters past the label's start and ends before the next <.
            asearch = "Tipo:"
            sl = InStr(fileString, asearch)
            If sl = 0 Then
                asearch = "Type:"
                sl = InStr(fileString, asearch)

            End If

            If sl > 0 Then
                [ctype] = Mid(fileString, sl + 9)
                [ctype] = Mid([ctype], 1, InStr([ctype], "<") - 1)

            End If

            ' asearch is reused here: FindCoordinatesLabel overwrites it with the coordinates
            ' label it found.
            sl = FindCoordinatesLabel(fileString, asearch)
            If sl = 0 Then
                MsgBox("Cannot read data from Stellarium")
                Return ris
            End If

            fileString = Mid(fileString, sl + Len(asearch))
            fileString = Trim(fileString)
            sl2 = InStr(fileString, "\")

            Dim items() As String = Split(Strings.Left(fileString, sl2 - 1), "/")

            Dim cRa As String = items(0)
            Dim [cDEC] As String = items(1)

            ' hour
            sl = InStr(cRa, "h")
            Dim cRAh As String = Strings.Left(cRa, sl - 1)
            Dim cRah2 As String = Mid(cRa, sl + 1)

            ' minuti
            sl = InStr(cRah2, "m")
            Dim cRAm As String = Strings.Left(cRah2, sl - 1)
            Dim cRAm2 As String = Mid(cRah2, sl + 1)

            ' secondi
            sl = InStr(cRAm2, "s")
            Dim cRAs As String = Int(Val(Strings.Left(cRAm2, sl - 1)) + 0.5).ToString


            ' gradi
            sl = InStr([cDEC], "°")
            Dim cdecd2 As String = Mid([cDEC], sl + 1)

            ' minuti
            sl = InStr(cdecd2, "'")
            Dim cdecm As String = Strings.Left(cdecd2, sl - 1)
            Dim cdecm2 As String = Mid(cdecd2, sl + 1)

            ' secondi
            Dim cdecs As String = Int(Val(cdecm2) + 0.5).ToString

            ris = ctarget + "|" + cRAh + " " + cRAm + " " + cRAs + " "
            ris = ris + DecAdded([cDEC], cdecm, cdecs) + " |" + [ctype] + "|" + cinfo


        Catch exception As Exception

            MsgBox(" Error connecting to Stellarium Server")

            ris = ""

        End Try

        Return ris

    End Function

    Private Sub Button9_DoubleClick(sender As Object, e As System.EventArgs) Handles Button9.DoubleClick

    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        frmOptions.Show()
    End Sub

    ''' <summary>
    ''' On each tick ControllaLastSolved is checked. When it reports a new result, SA_RA and SA_DEC
    ''' are copied into the reference boxes, the source is labelled as plate solving, and calcola
    ''' runs.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' New status solved from APT/ASTAP ????
        If ControllaLastSolved() = True Then

            TextBox1.Text = SA_RA.h.ToString
            TextBox2.Text = SA_RA.m.ToString
            TextBox3.Text = SA_RA.s.ToString
            TextBox6.Text = SA_DEC.deg.ToString
            TextBox5.Text = SA_DEC.m.ToString
            TextBox4.Text = SA_DEC.s.ToString

            ComboBox1.Text = "APT-Plate Solved"
            Label1.Text = "RA/DEC from Plate solving"
            Label15.Visible = False

            If BlindSolved = False Then
                Label35.Text = "== SOLVED =="
            Else
                Label35.Text = "== BLIND SOLVED =="
            End If

            calcola()


            ' 21/01/2018
            ' far vedere il FOV
            If PSProg = "ASTAP" Then

                ' For ASTAP, the solved image in PlateSolvingPath is shown in frmFOV, placed right
                ' of this form and stretched to the screen's right edge. A form at Left 0 and 600
                ' wide on a 1920 screen gives frmFOV a Left of 600 and a Width of 1320. imgpath is
                ' set before frmFOV is shown.
                MyFOV.imgpath = IO.Path.Combine(PlateSolvingPath, "ImageToSolve.jpg")

                If System.IO.File.Exists(MyFOV.imgpath) Then

                    frmFOV.Show()
                    frmFOV.Left = Me.Left + Me.Width
                    frmFOV.Width = My.Computer.Screen.Bounds.Size.Width - frmFOV.Left
                    frmFOV.Top = Me.Top
                End If

                ' Brings this form back to the front after frmFOV opens.
                Me.Activate()
                Me.Show()
            End If

        End If


    End Sub

    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Same save, results display and End as Button2_Click; End stops the application from
        ' inside the Closing handler.
        My.Settings.Save()
        If ResultObj Then
            Process.Start("notepad.exe", "C:\temp\results.txt")
        End If
        End
    End Sub


    Private Sub Label35_Click(sender As System.Object, e As System.EventArgs) Handles Label35.Click

    End Sub

    Private Sub Label15_Click(sender As System.Object, e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click

    End Sub

    Private Sub GroupBox3_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    ''' <summary>
    ''' Adds the object selected in Stellarium to MObjects and selects it. SelectedIndex = NofObj -
    ''' 1 relies on ComboBox2 holding exactly one item per MObjects slot from 1. The buttons and
    ''' TextBox16 are set after the selection because ComboBox2_SelectedIndexChanged resets them.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click

        Dim ss As String

        Me.Cursor = Cursors.WaitCursor
        ss = GetStellariumTRGT()
        Me.Cursor = Cursors.Default

        If ss = "" Then
            MsgBox(" No object selected in Stellarium")
            Exit Sub
        End If


        Dim items() As String = Split(ss, "|")
        NofObj = NofObj + 1
        ReDim Preserve MObjects(NofObj)

        MObjects(NofObj).name = items(0)
        MObjects(NofObj).Description = items(2)
        MObjects(NofObj).MoreInfo = items(3)

        Dim items1() As String = Split(items(1), " ")

        MObjects(NofObj).RA.h = Val(items1(0))
        MObjects(NofObj).RA.m = Val(items1(1))
        MObjects(NofObj).RA.s = Int(Val(items1(2)) + 0.5)

        MObjects(NofObj).DEC.deg = Val(items1(3))
        MObjects(NofObj).DEC.m = Val(items1(4))
        MObjects(NofObj).DEC.s = Int(Val(items1(5)) + 0.5)

        ComboBox2.Items.Add(MObjects(NofObj).name)
        ComboBox2.SelectedIndex = NofObj - 1

        Button5.Visible = False
        Button6.Visible = True

        TextBox16.Text = MObjects(NofObj).name


    End Sub

    Private Sub Label42_Click(sender As System.Object, e As System.EventArgs) Handles Label42.Click

    End Sub

    Private Sub Label43_Click(sender As System.Object, e As System.EventArgs) Handles Label43.Click

    End Sub

    ''' <summary>
    ''' Reads the RA change back from TextBox13, so it depends on the last calcola. Fix truncates,
    ''' so hours and minutes keep one sign: "100.00" gives -1 h and -40 min.
    ''' </summary>
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click

        Dim h_For_RA As Double = Fix(-1 * Val(TextBox13.Text) / 60)

        Dim m_for_ra As Double = -1 * Val(TextBox13.Text) - (h_For_RA * 60)

        Dim result As String
        result = Format(h_For_RA, "") + "h " + Format(m_for_ra, "") + "min"
        ' Undoes the division done in calcola, giving the negated DEC change in degrees: Decturns
        ' 2 with DecCalib 1.25 gives -2.5. Int floors, so the minutes keep the sign: -2.5 gives -2
        ' and -30, and -2.51 gives -2 and -31.
        Dim lbrd As Single = -1 * Decturns * DecCalib

        Dim ghs As Double
        Dim gms As Double


        ghs = Math.Truncate(lbrd)
        gms = Int((lbrd - ghs) * 60)

        ' Appends one bar-separated line: target, reference name, the timed run from Label43 with
        ' the RA split, and the DEC turns with their angle. Setting ResultObj makes closing open
        ' the file in Notepad.
        AppendResults(ComboBox2.Text + " | " + ComboBox1.Text + " | " + Label43.Text + "( " + result + " ) | " + Format(-1 * Decturns, "##0.0") + " Dec turns (" + Format(ghs, "##0") + " deg. " + Format(gms, "##0") + "')")
        ResultObj = True


    End Sub

    Private Sub frmMain_Closed(sender As Object, e As System.EventArgs) Handles MyBase.Closed



    End Sub
End Class
