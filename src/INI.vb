Imports System.Text

Public Module Ini
    ''' <summary>
    ''' A bare file name like this is looked up by the profile API in the Windows directory rather
    ''' than beside the program, unless callers pass a full path.
    ''' </summary>
    Public INI_FILE As String = "vprocket.ini"

    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32.dll" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    '------------------------------------------------------------------------------------------
    ' Function     : getIniString()
    '------------------------------------------------------------------------------------------
    ' Retrieves a string from the INI File.
    '
    ' Syntax       : value = getIniString(lpSection, lpKeyName, lpDefault, lpFileName)
    ' Refer to Windows API documentation for more information.
    '------------------------------------------------------------------------------------------
    Public Function getIniString(ByVal lpSection As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpFileName As String) As String
        Dim result As Integer
        ' The buffer holds 500 characters including the terminating null, so longer values come
        ' back cut short at 499.
        Dim sBuf As StringBuilder = New StringBuilder(500)

        result = GetPrivateProfileString(lpSection, lpKeyName, lpDefault, sBuf, sBuf.Capacity, lpFileName)

        ' The API returns the number of characters copied, so zero means the key was missing or
        ' its value was empty; both cases return lpDefault, and an empty entry can never be read
        ' back as empty.
        If result Then
            Return sBuf.ToString()
        Else
            Return lpDefault
        End If
    End Function

    '------------------------------------------------------------------------------------------
    ' Function     : setIniString()
    '------------------------------------------------------------------------------------------
    ' Writes/Updates a string to the INI File.
    '
    ' Syntax       : result = setIniString(lpSection, lpKeyName, lpString, lpFileName)
    ' Refer to Windows API documentation for more information.
    '------------------------------------------------------------------------------------------
    Public Function setIniString(ByVal lpSection As String, ByVal lpKeyName As String, _
                                 ByVal lpValue As String, ByVal lpFileName As String) As Boolean
        Dim result As Integer

        result = WritePrivateProfileString(lpSection, lpKeyName, lpValue, lpFileName)

        ' Zero means the write failed; SaveINI never checks this result.
        If result = 0 Then
            Return False
        End If

        Return True
    End Function

    '----------------------------------------------------------------
    '      procedure: SaveINI()
    ' functionality: write the fprocket segment to the specified file
    '----------------------------------------------------------------
    ' pre-condition:  filename of ini location
    'post-condition:  write all the data from the fprocket segment to the ini file
    '----------------------------------------------------------------
    Public Sub SaveINI(ByVal iniFile As String)

        Dim i As Integer
        Dim Str As String
        Dim upBound As Integer

        ' SaveINI writes one Prog_N section per entry of Progs, numbered from 0, and ReadINI reads
        ' the same range, so the array must have the same size when saving and loading.
        upBound = Progs.GetUpperBound(0)

        For i = 0 To upBound
            'exeing flipper
            Str = Trim$(Progs(i).Exe)
            setIniString("Prog_" & i.ToString, "Exe", Str, iniFile)

            ' alt working dir
            Str = Trim$(Progs(i).Alt)
            setIniString("Prog_" & i.ToString, "Alt", Str, iniFile)

            ' Tables
            Str = Trim$(Progs(i).Tables)
            setIniString("Prog_" & i.ToString, "Tables", Str, iniFile)

            ' screenshots
            Str = Trim$(Progs(i).Screens)
            setIniString("Prog_" & i.ToString, "Screenshots", Str, iniFile)

            ' extension
            Str = Trim$(Progs(i).Ext)
            setIniString("Prog_" & i.ToString, "Extension", Str, iniFile)

        Next

        ' last flipper
        setIniString("General", "LastProg", Flipper.ToString, iniFile)

        ' alt working dir
        setIniString("General", "Alternate", IIf(isAlternate = True, "1", "0").ToString, iniFile)

        ' ini unique shell
        setIniString("General", "UniqueShell", IIf(isShell = True, "1", "0").ToString, iniFile)

        ' alternate keys
        setIniString("General", "AlternateKeys", IIf(keysAlternate = True, "1", "0").ToString, iniFile)

        'close VP the minimize this bigtopper
        setIniString("General", "CloseVP", IIf(alwaysClose = True, "1", "0").ToString, iniFile)

        'sound
        setIniString("General", "PlaySound", IIf(playSound = True, "1", "0").ToString, iniFile)

        'last coords
        setIniString("General", "LastX", LastX.ToString, iniFile)
        setIniString("General", "LastY", LastY.ToString, iniFile)
        setIniString("General", "LastW", LastW.ToString, iniFile)
        setIniString("General", "LastH", LastH.ToString, iniFile)

        'GUI stuff
        setIniString("General", "ListWidth", MainForm.lstTables.Width.ToString, iniFile)

        ' font stuff
        setIniString("Fonts", "Font", FontName, iniFile)
        setIniString("Fonts", "Size", FontSize.ToString, iniFile)
        ' FontStyle is stored as its integer value, so combined styles survive; Bold Or Italic is
        ' written as 3.
        setIniString("Fonts", "Style", CStr(CInt(FontType)), iniFile)
        ' ToArgb puts alpha in the high byte, so opaque colours are negative; Yellow is written as
        ' -256.
        setIniString("Fonts", "TopColor", TopFontColor.ToArgb.ToString, iniFile)
        setIniString("Fonts", "BackColor", BackFontColor.ToArgb.ToString, iniFile)

        ' last flipper table
        setIniString("Flipper", "FPTable", Progs(0).LastTable, iniFile)
        ' Progs(0) to Progs(2) are addressed directly here and in ReadINI, so Progs needs at least
        ' three entries.
        setIniString("Flipper", "VPTable", Progs(1).LastTable, iniFile)
        setIniString("Flipper", "VPxTable", Progs(2).LastTable, iniFile)

    End Sub

    '----------------------------------------------------------------
    '      procedure: ReadINI()
    ' functionality: read the fprocket segment of the specified ini file
    '----------------------------------------------------------------
    ' pre-condition:  filename of ini file
    'post-condition:  read all the data from the fprocket segment of the ini file
    '----------------------------------------------------------------
    Public Sub ReadINI(ByVal iniFile As String)

        Dim i As Integer
        Dim strValue As String
        Dim upBound As Integer

        upBound = Progs.GetUpperBound(0)

        ' Str$ puts a leading space before non-negative numbers, so Trim is needed for these names
        ' to match the Prog_N sections SaveINI writes with ToString.
        For i = 0 To upBound
            ' Exe
            strValue = getIniString("Prog_" & Trim(Str$(i)), "Exe", "?", iniFile)
            ' A missing Exe key leaves "?" here rather than an empty string.
            Progs(i).Exe = strValue
            Progs(i).ExeName = IO.Path.GetFileName(Progs(i).Exe)

            ' alt working dir from alt exe
            strValue = getIniString("Prog_" & Trim(Str$(i)), "Alt", "", iniFile)
            Progs(i).Alt = strValue
            Progs(i).AltName = IO.Path.GetFileName(Progs(i).Alt)

            ' tables
            strValue = getIniString("Prog_" & Trim(Str$(i)), "Tables", "", iniFile)
            Progs(i).Tables = strValue

            ' Screenshot folder
            strValue = getIniString("Prog_" & Trim(Str$(i)), "Screenshots", "", iniFile)
            Progs(i).Screens = strValue

            ' extension
            strValue = getIniString("Prog_" & Trim(Str$(i)), "Extension", "", iniFile)
            Progs(i).Ext = strValue

        Next

        ' last flipper that was used
        Flipper = CInt(getIniString("General", "LastProg", "0", iniFile))

        'last table flipper used
        Progs(0).LastTable = getIniString("Flipper", "FPTable", "", iniFile)
        Progs(1).LastTable = getIniString("Flipper", "VPTable", "", iniFile)
        Progs(2).LastTable = getIniString("Flipper", "VPxTable", "", iniFile)

        ' alt working dir
        isAlternate = CBool(getIniString("General", "Alternate", "0", iniFile))

        ' ini unique shell
        isShell = CBool(getIniString("General", "UniqueShell", "0", iniFile))

        ' alternate keys layout
        keysAlternate = CBool(getIniString("General", "AlternateKeys", "0", iniFile))

        ' close VP on exit from tables
        alwaysClose = CBool(getIniString("General", "CloseVP", "1", iniFile))

        'sounnd enabled
        playSound = CBool(getIniString("General", "PlaySound", "1", iniFile))

        'last coords befor minimize
        LastX = CInt(getIniString("General", "LastX", "100", iniFile))
        ' These values, LastProg and the flags above go through CInt or CBool, which accept only
        ' numeric text, so any other text throws and leaves ReadINI half done; "1" and "0"
        ' round-trip as True and False.
        LastY = CInt(getIniString("General", "LastY", "100", iniFile))
        ' With no saved values the window starts at 100, 100 with a size of 769 by 426.
        LastW = CInt(getIniString("General", "LastW", "769", iniFile))
        LastH = CInt(getIniString("General", "LastH", "426", iniFile))

        'gui stuff
        MainForm.lstTables.Width = CInt(getIniString("General", "ListWidth", MainForm.lstTables.Width.ToString, iniFile))


        ' font stuff
        FontName = getIniString("Fonts", "Font", "INTERNAL FONT", iniFile)
        FontSize = CInt(getIniString("Fonts", "Size", "24", iniFile))
        ' Any integer read here is cast without checking; 3 restores Bold and Italic together.
        FontType = CType(CInt(getIniString("Fonts", "Style", "0", iniFile)), FontStyle)  ' as int got casted to font style
        ' The defaults are passed as Argb integers so they survive the CInt step, just like saved
        ' colours.
        TopFontColor = Color.FromArgb(CInt(getIniString("Fonts", "TopColor", Color.Yellow.ToArgb.ToString, iniFile)))
        BackFontColor = Color.FromArgb(CInt(getIniString("Fonts", "BackColor", Color.Red.ToArgb.ToString, iniFile)))

    End Sub

End Module
