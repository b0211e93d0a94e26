''' <summary>
''' Job 14, the plate-solving watch, and the readers of the three solvers' files it rests on:
''' APT's ImageToSolve.apm, the blind solver's imagetosolve.res and ASTAP's imagetosolve.ini.
''' </summary>
Public Class PlateSolvingTests
    ''' <summary>
    ''' Each test gets its own instance, so every test writes into this folder and the file names
    ''' repeat across tests.
    ''' </summary>
    Private ReadOnly folder As String = TempDir("solved")

    ''' <summary>
    ''' A solved ASTAP result with RA 83.82 and Dec -5.39 in degrees, CROTA1 350 and CDELT 0.0004;
    ''' the other tests reuse it.
    ''' </summary>
    Friend Const Astap As String = "PLTSOLVD=T" & vbLf & "CRVAL1=83.82" & vbLf & "CRVAL2=-5.39" & vbLf & "CROTA1=350" & vbLf &
        "CDELT1=0.0004" & vbLf & "CDELT2=0.0004" & vbLf & "CD1_1=0.01" & vbLf & "CD1_2=0" & vbLf & "CD2_1=0" & vbLf & "CD2_2=0.01"

    ''' <summary>
    ''' Writes or overwrites the file and returns its full path, so a call can go straight into a
    ''' reader.
    ''' </summary>
    Private Function Write(name As String, text As String) As String
        Dim file = Path.Combine(folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' Joins the shared RA hours, minutes and seconds and Dec degrees, minutes and seconds, so one
    ''' string checks the whole position.
    ''' </summary>
    Private Shared Function Position() As String
        Return String.Join(" ", SA.SA_RA.h, SA.SA_RA.m, SA.SA_RA.s, SA.SA_DEC.deg, SA.SA_DEC.m, SA.SA_DEC.s)
    End Function

    <Fact>
    Public Sub ANewSolutionBecomesTheReference()
        Dim f = StartMain(New Dictionary(Of String, Object) From {{"PlateSolvingPath", folder}, {"targetindex", 42}})
        ' Waits until the watch has set LastSolvedTime, so the file written next can be dated
        ' after it.
        WaitFor(Function() SA.LastSolvedTime <> Nothing, 7)
        ' Counted before the solve, so the last assert shows that showing the solution opens no
        ' new window.
        Dim windows = Application.OpenForms.Count
        Write("imagetosolve.ini", Astap)
        ' Dates the file two seconds after the later of LastSolvedTime and Now, because the watch
        ' reads only files newer than its last solution.
        IO.File.SetLastWriteTime(Path.Combine(folder, "imagetosolve.ini"), If(SA.LastSolvedTime > Now, SA.LastSolvedTime, Now).AddSeconds(2))

        Assert.True(WaitFor(Function() f.Label35.Text = "== SOLVED ==", 8))
        ' RA 83.82 / 15 = 5.588 h, which is 5 h 35 m 17 s; Dec -5.39 is -6 plus 0.61°, which is
        ' 36' 36".
        Assert.Equal({"5", "35", "17", "-6", "36", "36"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text, f.TextBox6.Text, f.TextBox5.Text, f.TextBox4.Text})
        Assert.Equal("RA/DEC from Plate solving", f.Label1.Text)
        Assert.Equal("0.03", f.TextBox13.Text)
        Assert.True(f.GroupBox4.Visible)
        Assert.Equal(windows, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub TheWatchReadsOnlyFilesNewerThanTheLastOne()
        SA.PlateSolvingPath = folder
        SA.LastSolvedTime = Now
        Write("imagetosolve.ini", Astap)
        ' Dated five seconds before LastSolvedTime, so the watch ignores it and returns False.
        IO.File.SetLastWriteTime(Path.Combine(folder, "imagetosolve.ini"), Now.AddSeconds(-5))
        Assert.False(SA.ControllaLastSolved())

        Write("imagetosolve.res", "OK" & vbLf & "10.5" & vbLf & "20.25" & vbLf & "0" & vbLf & "0" & vbLf & "1.5" & vbLf & "12.5")
        IO.File.SetLastWriteTime(Path.Combine(folder, "imagetosolve.res"), Now.AddSeconds(5))
        Assert.True(SA.ControllaLastSolved())
        Assert.True(SA.BlindSolved)
        Assert.Equal("", SA.PSProg)
        ' Called again with no newer file, it returns False, because the solution just read moved
        ' LastSolvedTime forward.
        Assert.False(SA.ControllaLastSolved())
    End Sub

    <Fact>
    Public Sub TheAstapReaderTakesOnlySolvedFiles()
        SA.PlateSolvingPath = folder
        Assert.True(SA.GetSAPositionASTAP(Write("imagetosolve.ini", Astap)))
        Assert.Equal("5 35 17 -6 36 36", Position())
        ' CROTA1 350 turns into a rotation of 10; CDELT1 0.0004 × 3600 gives 1.44 arcsec per
        ' pixel.
        Assert.Equal(10.0F, SA.MyFOV.rot_deg)
        Assert.Equal(1.44F, SA.MyFOV.arcsecPerPxelx, 3)
        Assert.Equal(0.01F, SA.MyFOV.CD2_2)

        ' The RA is changed as well, so the unchanged position shows that nothing was read from an
        ' unsolved file.
        Assert.False(SA.GetSAPositionASTAP(Write("imagetosolve.ini", Astap.Replace("PLTSOLVD=T", "PLTSOLVD=F").Replace("83.82", "10"))))
        Assert.Equal("5 35 17 -6 36 36", Position())
    End Sub

    <Fact>
    Public Sub TheBlindReaderTakesOnlyFilesThatStartWithOK()
        ' A lowercase "ok" passes, so the status check ignores case.
        Assert.True(SA.GetSAPositionBlind(Write("imagetosolve.res", "ok" & vbLf & "83.82" & vbLf & "-5.39" & vbLf & "0" & vbLf & "0" & vbLf & "1.5" & vbLf & "12.5")))
        Assert.Equal("5 35 17 -6 36 36", Position())
        Assert.Equal(1.5F, SA.MyFOV.arcsecPerPxel)
        Assert.Equal(12.5F, SA.MyFOV.rot_deg)

        Assert.False(SA.GetSAPositionBlind(Write("imagetosolve.res", "FAILED" & vbLf & "10" & vbLf & "20")))
        Assert.Equal("5 35 17 -6 36 36", Position())
    End Sub

    <Fact>
    Public Sub TheAptReaderTakesOnlyValidFilesInEitherDecimalSeparator()
        ' DecimalSeparator is shared state, so it is saved here and restored once the comma case
        ' is done.
        Dim separator = SA.DecimalSeparator
        SA.DecimalSeparator = "."
        ' APT gives radians, and 1.4629337 and -0.0940732 come to the same 83.82° and -5.39° as
        ' the ASTAP file.
        Assert.True(SA.GetSAPosition(Write("ImageToSolve.apm", "1.4629337,-0.0940732" & vbLf & "1.5,12.5" & vbLf & "Valid")))
        Assert.Equal("5 35 17 -6 36 36", Position())
        Assert.Equal(12.5F, SA.MyFOV.rot_deg)

        SA.DecimalSeparator = ","
        ' The comma is both the field separator and the decimal mark here, and the reader still
        ' gets 0.1851793 and 0.3544761 rad, which is 10.61° and 20.31°.
        Assert.True(SA.GetSAPosition(Write("ImageToSolve.apm", "0,1851793,0,3544761" & vbLf & "1,5,12,5" & vbLf & "Valid")))
        Assert.Equal("0 42 26 20 18 36", Position())
        SA.DecimalSeparator = separator

        Assert.False(SA.GetSAPosition(Write("ImageToSolve.apm", "1.0,0.5" & vbLf & "1.5,12.5" & vbLf & "Invalid solution")))
        Assert.Equal("0 42 26 20 18 36", Position())
    End Sub

    <Fact>
    Public Sub IniFileReadsSectionsAndGivesEmptyForAMissingKey()
        Dim f As New IniFile()
        ' Covers trimmed keys, a ";" comment line, a value that holds "=", and a key that comes
        ' before any section.
        f.Load(Write("a.ini", "top=1" & vbCrLf & "[ASTAP]" & vbCrLf & " CRVAL1 = 83.82 " & vbCrLf & ";CROTA1=5" & vbCrLf & "WARNING=a=b" & vbCrLf & "[Other]" & vbCrLf & "CRVAL1=1"), False)

        Assert.Equal("83.82", f.GetKeyValue("ASTAP", "CRVAL1"))
        Assert.Equal("83.82", f.GetKeyValue("astap", "crval1"))
        Assert.Equal("a=b", f.GetKeyValue("ASTAP", "WARNING"))
        Assert.Equal("1", f.GetKeyValue("Other", "CRVAL1"))
        Assert.Equal("", f.GetKeyValue("ASTAP", "CROTA1"))
        Assert.Equal("", f.GetKeyValue("ASTAP", "top"))
        Assert.Equal("", f.GetKeyValue("None", "CRVAL1"))
        ' A second Load discards what the first one read.
        f.Load(Write("b.ini", "[ASTAP]" & vbLf & "PLTSOLVD=T"), False)
        Assert.Equal("", f.GetKeyValue("Other", "CRVAL1"))
    End Sub
End Class
