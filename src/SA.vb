' Loads star and deep-sky catalogs from pipe-separated text files into module arrays, and reads
' plate-solver result files to set the solved field of view. ControllaLastSolved polls three
' result files in the plate-solving folder and passes each one written since the last poll to its
' reader. Each reader converts the solved center to whole hours/degrees, minutes and seconds in
' SA_RA and SA_DEC and fills MyFOV. The module also opens URLs, asks a planetarium server for an
' object's coordinates, and appends lines to the user target list that GetTargets reads back. All
' results pass through public module fields, so a later reader overwrites what an earlier one set.
Imports System.Net
Imports System.IO
Imports System.Net.Cache

Module SA
    Public Structure RA_2000
        Public h As Integer
        Public m As Integer
        Public s As Integer
    End Structure

    Public Structure DEC_2000
        Dim deg As Integer
        Dim m As Integer
        Dim s As Integer
    End Structure
    Public Structure Star
        Public name As String
        Public Description As String
        Public mag As String
        Public UrlName As String
        Public RA As RA_2000
        Public DEC As DEC_2000
        Public tRADiff As Single
        Public tDECdiff As Single
    End Structure
    Public Structure MObject
        Public name As String
        Public Description As String
        Public RA As RA_2000
        Public DEC As DEC_2000
        Public MoreInfo As String
    End Structure
    Public Structure FOV
        Public ra_rad As Single
        Public dec_rad As Single
        Public imgpath As String
        Public rot_deg As Single
        Public arcsecPerPxel As Single
        Public arcsecPerPxelx As Single
        Public arcsecPerPxely As Single
        Public RA As SA.RA_2000
        Public DEC As SA.DEC_2000
        Public CD1_1 As Single, CD1_2 As Single, CD2_1 As Single, CD2_2 As Single, CRPIX1 As Single, CRPIX2 As Single
    End Structure

    ''' <summary>
    ''' Pi/180, so degrees times DegToRad gives radians; the readers also write the same conversion
    ''' inline as 6.28318/360.
    ''' </summary>
    Public Const DegToRad = 0.01745329
    ''' <summary>
    ''' Filled from index 1 by GetStars. Element 0 stays empty and NofStars is the last used index.
    ''' </summary>
    Public stars As Star()
    Public NearStars As Star()
    ''' <summary>
    ''' Filled from index 1 by GetTargets, catalog entries first and then user targets, with NofObj
    ''' as the last used index.
    ''' </summary>
    Public MObjects As MObject()
    Public MyStar As Star
    Public MyStarIndex As Integer
    Public MyStarN As Star
    Public MyStarIndexN As Integer
    Public MyTarget As MObject
    Public MyTargetIndex As Integer
    Public NofStars As Integer
    Public NofObj As Integer
    Public DataLoaded As Boolean
    Public ShowAllStars As Boolean
    ''' <summary>
    ''' Prefix to which an identifier is appended to form a SIMBAD lookup query.
    ''' </summary>
    Public Const simbad As String = "http://simbad.u-strasbg.fr/simbad/sim-id?Ident="
    Public EMISPHERE As String
    Public DecCalib As Single
    Public StellariumURL As String
    Public StellariumPort As String
    Public PlateSolvingPath As String
    ''' <summary>
    ''' The solver readers compare this with "," to choose how numbers in their files are split.
    ''' </summary>
    Public DecimalSeparator As String
    ''' <summary>
    ''' Write time of the last accepted solver file. The zero date means no poll has happened yet.
    ''' </summary>
    Public LastSolvedTime As Date
    ''' <summary>
    ''' Latest solved center in whole units, copied into MyFOV.RA and MyFOV.DEC by every reader that
    ''' succeeds.
    ''' </summary>
    Public SA_RA As RA_2000
    Public SA_DEC As DEC_2000
    Public BlindSolved As Boolean
    ''' <summary>
    ''' Holds the result of whichever reader ran last. Fields that reader does not set keep earlier
    ''' values, for example the CD terms after a GetSAPosition run.
    ''' </summary>
    Public MyFOV As FOV
    Public PSProg As String
    Public saSpeedMult As String
    Public saSpeedConsole As String
    Public Decturns As Single
    Public ResultObj As Boolean
    Public MyTargets As String

    ''' <summary>
    ''' Checks the three result files in a fixed order and returns whether the last reader that ran
    ''' found a valid solution. PSProg is reset at each call and stays "ASTAP" only when the ini
    ''' result was read.
    ''' </summary>
    Public Function ControllaLastSolved() As Boolean
        Dim fn As String, bNew As Boolean = False, LastWriteTime As Date

        PSProg = ""
        BlindSolved = False

        ' last solved and asnr images
        fn = PlateSolvingPath & "\ImageToSolve.apm"
        ' On the first call the zero date becomes Now, so result files written before the first
        ' poll are ignored.
        If LastSolvedTime = #12:00:00 AM# Then
            LastSolvedTime = Now
        End If

        If File.Exists(fn) Then
            LastWriteTime = File.GetLastWriteTime(fn)
            ' Compared in whole seconds, so a file written in the same second as LastSolvedTime is
            ' not taken as new.
            If DateDiff("s", LastSolvedTime, LastWriteTime) > 0 Then
                bNew = GetSAPosition(fn)
                ' Advancing the time here means the next files are read only if they are newer
                ' still. bNew ends as the result of the last reader called.
                LastSolvedTime = LastWriteTime
            End If
        End If

        'last solved blind from images
        fn = PlateSolvingPath & "\imagetosolve.res"
        If File.Exists(fn) Then
            LastWriteTime = File.GetLastWriteTime(fn)
            If DateDiff("s", LastSolvedTime, LastWriteTime) > 0 Then
                bNew = GetSAPositionBlind(fn)
                LastSolvedTime = LastWriteTime
            End If
        End If

        fn = PlateSolvingPath & "\imagetosolve.ini"
        If File.Exists(fn) Then
            LastWriteTime = File.GetLastWriteTime(fn)
            If DateDiff("s", LastSolvedTime, LastWriteTime) > 0 Then
                bNew = GetSAPositionASTAP(fn)
                LastSolvedTime = LastWriteTime
                If bNew = True Then PSProg = "ASTAP"
            End If
        End If

        Return bNew
    End Function

    ''' <summary>
    ''' Reads a key=value solver result, puts the center, rotation and CD matrix in MyFOV and the
    ''' sexagesimal center in SA_RA/SA_DEC, and returns True only when the file marks the solve as
    ''' done.
    ''' </summary>
    Public Function GetSAPositionASTAP(ByVal fn As String) As Boolean
        Dim vls As String
        Dim outfile As String

        GetSAPositionASTAP = False
        vls = My.Computer.FileSystem.ReadAllText(fn)

        ' The file has no section header. One is prepended so IniFile can look keys up under
        ' "ASTAP", and the copy goes to a separate file so the solver's file is left as written.
        vls = "[ASTAP]" & vbCrLf & vls
        outfile = PlateSolvingPath & "\astap-ouput.ini"

        My.Computer.FileSystem.WriteAllText(outfile, vls, False)

        Dim f As New IniFile()
        f.Load(outfile, False)
        ' Only PLTSOLVD = "T" counts. Otherwise the function returns False and the shared position
        ' fields are not changed.
        If f.GetKeyValue("ASTAP", "PLTSOLVD") = "T" Then

            Dim ri As Double
            Dim di As Double
            ' CRVAL1/CRVAL2 give the center in degrees. Val always reads "." as the decimal point,
            ' whatever the locale.
            ri = Val(f.GetKeyValue("ASTAP", "CRVAL1"))
            di = Val(f.GetKeyValue("ASTAP", "CRVAL2"))
            MyFOV.ra_rad = CSng(ri * 6.28318 / 360)
            MyFOV.dec_rad = CSng(di * 6.28318 / 360)
            MyFOV.rot_deg = Val(f.GetKeyValue("ASTAP", "CROTA1"))
            MyFOV.CD1_1 = CSng(Val(f.GetKeyValue("ASTAP", "CD1_1")))
            MyFOV.CD1_2 = CSng(Val(f.GetKeyValue("ASTAP", "CD1_2")))
            MyFOV.CD2_1 = CSng(Val(f.GetKeyValue("ASTAP", "CD2_1")))
            MyFOV.CD2_2 = CSng(Val(f.GetKeyValue("ASTAP", "CD2_2")))

            ' Example: 83.8221 degrees / 15 = 5.58814 h gives h=5; 0.58814*60 = 35.288 gives m=35;
            ' 0.288*60 = 17.3 rounds to s=17.
            SA_RA.h = Int(ri / 15)
            SA_RA.m = Int((ri / 15 - SA_RA.h) * 60)
            SA_RA.s = CInt(((ri / 15 - SA_RA.h) * 60 - SA_RA.m) * 60)

            ' Int rounds toward minus infinity, so -5.3908 gives deg=-6, m=36, s=33. This is the
            ' "degree below" form that DecAdded also produces.
            SA_DEC.deg = Int(di)
            SA_DEC.m = Int((di - SA_DEC.deg) * 60)
            SA_DEC.s = CInt(((di - SA_DEC.deg) * 60 - SA_DEC.m) * 60)

            ' CDELT values are degrees per pixel; times 3600 gives arcseconds per pixel on each
            ' axis.
            MyFOV.arcsecPerPxelx = CSng(Val(f.GetKeyValue("ASTAP", "CDELT1")) * 3600)
            MyFOV.arcsecPerPxely = CSng(Val(f.GetKeyValue("ASTAP", "CDELT2")) * 3600)
            ' Rotations above 180 are folded, so 350 becomes 10.
            If MyFOV.rot_deg > 180 Then
                MyFOV.rot_deg = 360 - MyFOV.rot_deg
            End If
            MyFOV.RA = SA_RA
            MyFOV.DEC = SA_DEC
            GetSAPositionASTAP = True
        End If
        f = Nothing
    End Function

    ''' <summary>
    ''' Reads a line-based blind-solve result whose first line must be OK. It fills MyFOV and
    ''' SA_RA/SA_DEC from the center in degrees, and sets BlindSolved.
    ''' </summary>
    Public Function GetSAPositionBlind(ByVal fn As String) As Boolean
        Dim s1 As String, s2 As String, s3 As String, s4 As String, s5 As String, s6 As String
        Dim asnr As StreamReader

        GetSAPositionBlind = False

        ' Retries the open until it succeeds; the loop has no other exit.
        Do
            Try
                asnr = New StreamReader(fn)
            Catch

                Continue Do
            End Try
            Exit Do
        Loop

        'sort order: alsa, imgpath(cc), imgpath(nc) ,  rot deg,  posang deg,  pxl arcsec
        s1 = "" : s2 = "" : s3 = "" : s4 = "" : s5 = "" : s6 = ""

        ' The first line is compared in upper case, so "ok" also passes. On any other value
        ' nothing is changed and False is returned.
        If UCase(asnr.ReadLine) <> "OK" Then
            asnr.Close()
            Exit Function
        End If
        s1 = asnr.ReadLine
        s2 = asnr.ReadLine
        s3 = asnr.ReadLine
        s4 = asnr.ReadLine
        s5 = asnr.ReadLine
        s6 = asnr.ReadLine
        If DecimalSeparator = "," Then
            Replace(s2, ".", ",")
            Replace(s3, ".", ",")
            Replace(s4, ".", ",")
            Replace(s5, ".", ",")
            Replace(s6, ".", ",")
        End If
        asnr.Close()
        Dim Rit As Double, dect As Double
        ' s1 and s2 hold the center in degrees, s5 the arcseconds per pixel and s6 the rotation.
        ' s3 and s4 are read past to keep the line order. Unlike the other readers, this rotation
        ' is not folded.
        Rit = Val(s1)
        dect = Val(s2)
        MyFOV.ra_rad = CSng(Rit * DegToRad)
        MyFOV.dec_rad = CSng(dect * DegToRad)
        MyFOV.arcsecPerPxel = CSng(Val(s5))
        MyFOV.rot_deg = CSng(Val(s6))

        SA_RA.h = Int(Rit / 15)
        SA_RA.m = Int((Rit / 15 - SA_RA.h) * 60)
        SA_RA.s = CInt(((Rit / 15 - SA_RA.h) * 60 - SA_RA.m) * 60)

        SA_DEC.deg = Int(dect)
        SA_DEC.m = Int((dect - SA_DEC.deg) * 60)
        SA_DEC.s = CInt(((dect - SA_DEC.deg) * 60 - SA_DEC.m) * 60)

        MyFOV.RA = SA_RA
        MyFOV.DEC = SA_DEC

        GetSAPositionBlind = True
        BlindSolved = True

    End Function


    ''' <summary>
    ''' Reads a three-line result holding the center in radians and the scale and rotation, checks
    ''' the validity line, and fills MyFOV and SA_RA/SA_DEC.
    ''' </summary>
    Public Function GetSAPosition(fn As String) As Boolean

        Dim rit_rad As Single, dect_rad As Single, pix As Single, rot_deg As Single
        Dim asnr As StreamReader

        GetSAPosition = False
        ' Retries the open until it succeeds; the loop has no other exit.
        Do
            Try
                asnr = New StreamReader(fn)
            Catch

                Continue Do
            End Try
            Exit Do
        Loop
        'sort order: alsa, imgpath(cc), imgpath(nc) ,  rot deg,  posang deg,  pxl arcsec
        Dim s1 As String, s2 As String, s3 As String
        s1 = "" : s2 = ""

        s1 = asnr.ReadLine  'position first image (orig solved)
        s2 = asnr.ReadLine  'position second image (most recent)
        s3 = asnr.ReadLine  'validity 
        ' Without "Valid" in the third line, False is returned and the shared fields are
        ' untouched.
        If InStr(s3, "Valid") = 0 Then
            asnr.Close()
            Exit Function
        End If
        ' With a decimal comma, "1,2345,0,4567" splits into four pieces that are rejoined as
        ' 1.2345 and 0.4567. With a point, "1.2345,0.4567" splits into two pieces.
        Select Case DecimalSeparator
            Case ","
                Dim sr() As String = Split(s1, ",")
                rit_rad = Val(sr(0) & "." & sr(1))
                dect_rad = Val(sr(2) & "." & sr(3))
                Dim sp() As String = Split(s2, ",")
                pix = Val(sp(0) & "." & sp(1))
                rot_deg = Val(sp(2) & "." & sp(3))
            Case Else
                Dim sr() As String = Split(s1, ",")
                rit_rad = Val(sr(0))
                dect_rad = Val(sr(1))
                Dim sp() As String = Split(s2, ",")
                pix = Val(sp(0))
                rot_deg = Val(sp(1))
        End Select
        asnr.Close()

        Dim Rit As Double, dect As Double
        ' Converts radians to degrees. For example, 1.2345 rad gives 70.73 degrees, which becomes
        ' 4h 42m 56s below.
        Rit = 360 * rit_rad / 6.28318
        dect = 360 * dect_rad / 6.28318

        SA_RA.h = Int(Rit / 15)
        SA_RA.m = Int((Rit / 15 - SA_RA.h) * 60)
        SA_RA.s = CInt(((Rit / 15 - SA_RA.h) * 60 - SA_RA.m) * 60)

        SA_DEC.deg = Int(dect)
        SA_DEC.m = Int((dect - SA_DEC.deg) * 60)
        SA_DEC.s = CInt(((dect - SA_DEC.deg) * 60 - SA_DEC.m) * 60)

        ' MyFOV keeps the radian values exactly as read.
        MyFOV.ra_rad = rit_rad
        MyFOV.dec_rad = dect_rad
        MyFOV.arcsecPerPxel = pix
        MyFOV.rot_deg = rot_deg
        If rot_deg > 180 Then
            MyFOV.rot_deg = 360 - rot_deg
        End If
        MyFOV.RA = SA_RA
        MyFOV.DEC = SA_DEC

        GetSAPosition = True
        BlindSolved = True
    End Function


    ''' <summary>
    ''' A declination given with its sign on the degrees, as the planetarium and SIMBAD give it, in
    ''' the form calcola adds up and the solver readers give: the degree below, with minutes and
    ''' seconds added, e.g. -5 23 27 gives "-6 36 33" and -0 30 0 gives "-1 30 0".
    ''' </summary>
    Public Function DecAdded(dec As String, m As String, s As String) As String
        ' Works in absolute arcseconds, with the seconds rounded half-up.
        Dim arcsec As Integer = Math.Abs(CInt(Val(dec))) * 3600 + CInt(Val(m)) * 60 + Int(Val(s) + 0.5)
        ' The sign comes from the text rather than from Val, because Val("-0") is 0 and the sign
        ' of a -0 degree would be lost.
        If Trim(dec).StartsWith("-") Then arcsec = -arcsec
        ' Floor moves a negative total down a whole degree, so the remainder is always 0 to 3599.
        ' For example, -19407 gives -6 and 2193, that is 36 minutes and 33 seconds.
        Dim deg As Integer = Math.Floor(arcsec / 3600)
        Return deg & " " & (arcsec - deg * 3600) \ 60 & " " & (arcsec - deg * 3600) Mod 60
    End Function

    ''' <summary>
    ''' "default" hands the URL to the shell. Any other value is treated as a program that is
    ''' started with the URL as its argument.
    ''' </summary>
    Public Sub NavigateWebURL(ByVal URL As String, Optional ByVal browser As String = "default")
        If browser <> "default" Then
            Try
                Process.Start(browser, URL)
            Catch ex As Exception
                'if the program errors, passes in the default
                Process.Start(URL)
            End Try

        Else
            Try
                Process.Start(URL)
            Catch ex As Exception
                ' Mono on Linux cannot start a URL: the desktop's opener takes it.
                Process.Start("xdg-open", URL)
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Each line of the star file is name|second name|magnitude|six space-separated
    ''' coordinates|description|URL name. Lines are appended after the existing entries, because
    ''' NofStars is not reset.
    ''' </summary>
    Public Function GetStars()
        Dim mfile As StreamReader

        mfile = New StreamReader(Application.StartupPath & "\AllStars.txt")
        Dim strFileLine As String = ""

        Do
            strFileLine = mfile.ReadLine
            If strFileLine Is Nothing Then Exit Do
            NofStars += 1
            Dim sline() As String = Split(strFileLine, "|")
            ' Grows the array by one element per line.
            ReDim Preserve stars(NofStars)
            stars(NofStars).name = sline(0) & " - " & sline(1)
            stars(NofStars).Description = sline(4)
            stars(NofStars).mag = sline(2)
            stars(NofStars).UrlName = sline(5)
            Dim slineradec() As String = Split(sline(3), " ")
            stars(NofStars).RA.h = Val(slineradec(0))
            stars(NofStars).RA.m = Val(slineradec(1))
            ' Seconds are rounded half-up to whole, so 27.5 becomes 28.
            stars(NofStars).RA.s = Int(Val(slineradec(2)) + 0.5)

            stars(NofStars).DEC.deg = Val(slineradec(3))
            stars(NofStars).DEC.m = Val(slineradec(4))
            stars(NofStars).DEC.s = Int(Val(slineradec(5)) + 0.5)

        Loop While strFileLine IsNot Nothing
        mfile.Close()
    End Function

    ''' <summary>
    ''' Loads the catalog file and then the user's MyTargets.txt, if it exists, into MObjects. Each
    ''' line is name|six coordinates|description with an optional more-info field.
    ''' </summary>
    Public Function GetTargets()
        Dim mfile As StreamReader
        Dim strFileLine As String = ""

        mfile = New StreamReader(Application.StartupPath & "\MessierALL.txt")
        Do
            strFileLine = mfile.ReadLine
            If strFileLine Is Nothing Then Exit Do
            Dim sline() As String = Split(strFileLine, "|")
            ' Reading stops at the first line with an empty name; later lines are ignored.
            If sline(0) = "" Then Exit Do
            NofObj += 1
            ReDim Preserve MObjects(NofObj)
            MObjects(NofObj).name = sline(0)
            MObjects(NofObj).Description = sline(2)
            ' MoreInfo is set only when a fourth field exists.
            If sline.Count > 3 Then MObjects(NofObj).MoreInfo = sline(3)

            Dim slineradec() As String = Split(sline(1), " ")
            MObjects(NofObj).RA.h = Val(slineradec(0))
            MObjects(NofObj).RA.m = Val(slineradec(1))
            MObjects(NofObj).RA.s = Int(Val(slineradec(2)) + 0.5)
            MObjects(NofObj).DEC.deg = Val(slineradec(3))
            MObjects(NofObj).DEC.m = Val(slineradec(4))
            MObjects(NofObj).DEC.s = Int(Val(slineradec(5)) + 0.5)

        Loop While strFileLine IsNot Nothing

        mfile.Close()
        mfile = Nothing

        ' User targets continue the same numbering after the catalog entries.
        If File.Exists(MyTargets & "\MyTargets.txt") Then
            ' The True argument lets the reader pick the encoding from a byte-order mark.
            Dim mttfile As New StreamReader(MyTargets & "\MyTargets.txt", True)
            Do
                strFileLine = mttfile.ReadLine
                If strFileLine Is Nothing Then Exit Do
                Dim sline() As String = Split(strFileLine, "|")
                If sline(0) = "" Then Exit Do
                NofObj += 1
                ReDim Preserve MObjects(NofObj)
                MObjects(NofObj).name = sline(0)
                MObjects(NofObj).Description = sline(2)
                If sline.Count > 3 Then MObjects(NofObj).MoreInfo = sline(3)

                Dim slineradec() As String = Split(sline(1), " ")
                MObjects(NofObj).RA.h = Val(slineradec(0))
                MObjects(NofObj).RA.m = Val(slineradec(1))
                MObjects(NofObj).RA.s = Int(Val(slineradec(2)) + 0.5)
                MObjects(NofObj).DEC.deg = Val(slineradec(3))
                MObjects(NofObj).DEC.m = Val(slineradec(4))
                MObjects(NofObj).DEC.s = Int(Val(slineradec(5)) + 0.5)

            Loop While strFileLine IsNot Nothing

            mttfile.Close()
            ' The result is set to True only when the user list was read.
            GetTargets = True
        End If

    End Function

    ''' <summary>
    ''' Writes one HTML table row per catalog line, each a link whose query carries the coordinates
    ''' and the name. Output is appended to the target file.
    ''' </summary>
    Public Sub PutMessierHTM()
        Dim mfile As StreamReader
        Dim thtm As StreamWriter
        Dim strFileLine As String = ""
        Dim tsline As String = ""

        mfile = New StreamReader(Application.StartupPath & "\MessierALL.txt")
        thtm = New StreamWriter("c:\temp\MessierALL.htm", True)
        Do
            strFileLine = mfile.ReadLine
            If strFileLine Is Nothing Then Exit Do
            Dim constln, objtr, objrah, objram, objras, objded, objdem, objdes As String

            Dim sline() As String = Split(strFileLine, "|")
            If sline(0) = "" Then Exit Do
            objtr = sline(0)
            constln = sline(2)

            Dim slineradec() As String = Split(sline(1), " ")
            objrah = Val(slineradec(0))
            objram = Val(slineradec(1))
            ' Rounds the seconds the same way as GetTargets, so the links carry the same whole
            ' values.
            objras = Int(Val(slineradec(2)) + 0.5).ToString
            objded = Val(slineradec(3))
            objdem = Val(slineradec(4))
            objdes = Int(Val(slineradec(5)) + 0.5).ToString

            tsline = "<tr>" & vbCrLf
            tsline = tsline & "<td>&nbsp;<a href= 'sa2i_b.php?RA=" & objrah & " " & objram & " " & objras & "&DEC=" & objded & " " & objdem & " " & objdes & "&trgtname=" & objtr & " 'target='_self'>" & objtr
            tsline = tsline & "</a></td>" & vbCrLf
            tsline = tsline & "<td  style='font-size:12px;'>&nbsp;" & constln & "</td>" & vbCrLf
            tsline = tsline & "</tr>" & vbCrLf
            thtm.WriteLine(tsline)

        Loop While strFileLine IsNot Nothing

        mfile.Close()
        thtm.Close()
    End Sub

    ''' <summary>
    ''' Appends the line exactly as given. GetTargets can only load it if it follows the
    ''' name|coordinates|description layout, and an empty first field stops that reading.
    ''' </summary>
    Public Sub AppendObject(msline As String)
        Dim ffile As StreamWriter
        ffile = New StreamWriter(MyTargets & "\MyTargets.txt", True)
        ffile.WriteLine(msline)
        ffile.Close()
    End Sub

    ''' <summary>
    ''' Appends the line exactly as given to the results file.
    ''' </summary>
    Public Sub AppendResults(msline As String)
        Dim ffile As StreamWriter
        ffile = New StreamWriter("c:\temp\results.txt", True)
        ffile.WriteLine(msline)
        ffile.Close()
    End Sub
    ''' <summary>
    ''' Asks the planetarium server for an object and returns "coordinates|name". It returns "" when
    ''' the download fails or the coordinate label is missing.
    ''' </summary>
    Public Function GetInfo_Stellarium(objName As String) As String
        Dim objCC As String, objNC As String, objUrlName As String
        Dim loc As Integer
        ' http://stellarium-server/api/objects/info?format=xml&name=m67
        GetInfo_Stellarium = ""
        Dim webcontent As String, testcontent As String

        ' The name is escaped so that spaces and symbols survive in the query.
        objUrlName = "http://" & StellariumURL & ":" & StellariumPort & "/api/objects/info?name=" & Uri.EscapeDataString(objName)
        Try
            DownloadFile(objUrlName, "C:\temp\pippo1.txt")

            webcontent = My.Computer.FileSystem.ReadAllText("C:\temp\pippo1.txt")
        Catch
            GetInfo_Stellarium = ""
            Exit Function
        End Try
        ' The displayed name is the text after the first "<h2>", up to the next "<br>".
        loc = InStr(webcontent, "<h2>")
        webcontent = Mid(webcontent, loc + 4)
        loc = InStr(webcontent, "<br>")
        objCC = Mid(webcontent, 1, loc - 1)

        ' The magnitude label is optional; when it is present, parsing continues after its value.
        loc = InStr(webcontent, "Magnitudine: <b>")
        If loc <> 0 Then
            webcontent = Mid(webcontent, loc + 16)
            loc = InStr(webcontent, "</b>")
            objNC = Mid(webcontent, 1, loc - 1)
            webcontent = Mid(webcontent, loc + 4)
        End If

        loc = InStr(webcontent, "AR/Dec (J2000.0):")
        If loc = 0 Then Exit Function
        ' +18 skips the 17-character label and the character after it.
        webcontent = Mid(webcontent, loc + 18)
        loc = InStr(webcontent, "<br>")
        testcontent = Mid(webcontent, 1, loc - 1)
        ' For a text such as 5h35m17.3s/-5°23'27.0" the replacements, the dropped final mark and
        ' the removed slash give "5 35 17.3  -5 23 27.0". These are the six coordinate fields the
        ' catalog readers split on spaces.
        testcontent = Replace(testcontent, "h", " ")
        testcontent = Replace(testcontent, "m", " ")
        testcontent = Replace(testcontent, "s", " ")
        testcontent = Replace(testcontent, "°", " ")
        testcontent = Replace(testcontent, "'", " ")
        testcontent = Mid(testcontent, 1, Len(testcontent) - 1)
        testcontent = Replace(testcontent, "/", "")

        GetInfo_Stellarium = testcontent & "|" & objCC

    End Function
    ''' <summary>
    ''' Saves the URL to a file, with caching disabled so each call fetches fresh content. On
    ''' failure it deletes any partial file, writes the exception to the console and returns False.
    ''' </summary>
    Public Function DownloadFile(_URL As String, _SaveAs As String) As Boolean
        ' CheckAddress as shown accepts every URL, so the download is always attempted.
        If CheckAddress(_URL) Then
            Try
                Using myWebClient As New WebClient()

                    myWebClient.Credentials = CredentialCache.DefaultCredentials
                    myWebClient.CachePolicy = New RequestCachePolicy(RequestCacheLevel.NoCacheNoStore)
                    myWebClient.DownloadFile(_URL, _SaveAs)
                    DownloadFile = True
                End Using
            Catch ex As Exception
                If File.Exists(_SaveAs) Then
                    File.Delete(_SaveAs)
                End If
                Console.WriteLine("Exception caught in process: {0}", ex.ToString())
                Return False
            End Try
        End If
    End Function
    Public Function CheckAddress(URL As String) As Boolean
        Return True

    End Function

End Module
