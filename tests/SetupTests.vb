Imports System.IO
Imports System.Collections.Generic
Imports Microsoft.Win32

Public Class SetupTests

    ''' <summary>
    ''' Key under the current user where Setup writes or removes the Shell value.
    ''' </summary>
    Const WINLOGON As String = "Software\Microsoft\Windows NT\CurrentVersion\Winlogon"

    ''' <summary>Opens Setup over the given INI file, as the main window's Setup button does.</summary>
    Private Function OpenSetup(ByVal ini As String) As frmSetup
        ' Reads the INI into the shared settings first, because the form's boxes are filled from
        ' them.
        INI_FILE = ini
        ReadINI(INI_FILE)
        Dim setup As New frmSetup
        setup.Show()
        Return setup
    End Function

    Private Function Box(ByVal setup As Form, ByVal name As String) As TextBox
        Return Ctl(Of TextBox)(setup, name)
    End Function

    <Fact>
    Sub SetupShowsTheSavedSettingsAndTheInternalFontPreview()
        Dim fontFile As String = Path.Combine(Application.StartupPath, "TableFont.ttf")
        ' Removes the extracted font so the check below proves that opening Setup writes it out
        ' again.
        File.Delete(fontFile)
        Dim ini As String = Path.GetTempFileName()
        ' Sets only the VPX row, two flags and the font size; everything else stays at its
        ' default.
        File.WriteAllText(ini, "[Prog_2]" & vbCrLf & "Exe=/vpx/VPinballX.exe" & vbCrLf & "Screenshots=/vpx/shots\" & vbCrLf &
                          "[General]" & vbCrLf & "AlternateKeys=1" & vbCrLf & "CloseVP=0" & vbCrLf & "[Fonts]" & vbCrLf & "Size=30" & vbCrLf)
        Using setup As frmSetup = OpenSetup(ini)
            Assert.Equal("/vpx/VPinballX.exe", Box(setup, "txtVpxExe").Text)
            Assert.Equal("/vpx/shots\", Box(setup, "txtVpxScr").Text)
            Assert.True(Ctl(Of CheckBox)(setup, "chkKeys").Checked)
            Assert.False(Ctl(Of CheckBox)(setup, "chkClose").Checked)
            ' No TopColor was written, so the top-colour swatch shows the default yellow.
            Assert.Equal(Color.Yellow.ToArgb, Ctl(Of Label)(setup, "lblSetTop").BackColor.ToArgb)
            Assert.True(File.Exists(fontFile))
            Dim preview As Label = Ctl(Of Label)(setup, "lblTop")
            Assert.Equal("DejaVu Sans Mono", preview.Font.FontFamily.Name)
            Assert.Equal(30, preview.Font.Size)
            Assert.Equal(Color.Yellow.ToArgb, preview.ForeColor.ToArgb)
            Assert.NotNull(setup.Icon)
        End Using
    End Sub

    <Fact>
    Sub BrowseFillsTheBoxesAndCancelKeepsThem()
        ' A fresh random folder keeps the picked paths and the derived tables folders predictable.
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim exe As String = Path.Combine(dir, "Future Pinball.exe")
        Dim alt As String = Path.Combine(dir, "Alt.exe")
        File.WriteAllText(exe, "")
        File.WriteAllText(alt, "")
        Using setup As frmSetup = OpenSetup(Path.GetTempFileName())
            ' Each row names a browse button, the executable box it fills and the tables box it
            ' derives; the same file is picked for all three rows.
            For Each row As String() In {({"btnfpExe", "txtFpExe", "txtfpTables"}), ({"btnvpExe", "txtvpExe", "txtvpTables"}),
                                         ({"btnVpxExe", "txtVpxExe", "txtVpxTables"})}
                WhenShown(PickFile(exe))
                Ctl(Of Button)(setup, row(0)).PerformClick()
                ' The tables box gets the executable's folder plus "\tables\", so dir\Future
                ' Pinball.exe gives dir\tables\.
                Assert.Equal({exe, dir & "\tables\"}, {Box(setup, row(1)).Text, Box(setup, row(2)).Text})
                ' Cleared so that the check after the alternate browse shows that browse did not
                ' refill this box.
                Box(setup, row(2)).Text = ""
            Next

            WhenShown(PickFile(alt))
            Ctl(Of Button)(setup, "btnvpAlt").PerformClick()
            Assert.Equal(alt, Box(setup, "txtvpAlt").Text)
            Assert.Equal("", Box(setup, "txtvpTables").Text)

            ' A preset folder without a trailing slash; answering OK in the folder dialog gives it
            ' back with one appended.
            Box(setup, "txtVpxTables").Text = dir
            WhenShown(Sub(d) ClickButton(d, "OK"))
            Ctl(Of Button)(setup, "btnVpxTables").PerformClick()
            Assert.Equal(dir & "\", Box(setup, "txtVpxTables").Text)

            Box(setup, "txtFpScr").Text = "kept"
            ' Cancelling the folder dialog must leave the box's text as it was.
            WhenShown(Sub(d) ClickButton(d, "Cancel"))
            Ctl(Of Button)(setup, "btnFpScr").PerformClick()
            Assert.Equal("kept", Box(setup, "txtFpScr").Text)
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Sub PreviewFollowsFontSizeAndColour()
        Using setup As frmSetup = OpenSetup(Path.GetTempFileName())
            Dim back As Label = Ctl(Of Label)(setup, "lblBack")
            Dim top As Label = Ctl(Of Label)(setup, "lblTop")
            ' Changing the font name or the size updates the preview labels at once, with no OK
            ' needed.
            Ctl(Of ComboBox)(setup, "cmbFont").SelectedItem = "DejaVu Serif"
            Assert.Equal("DejaVu Serif", back.Font.Name)
            Ctl(Of NumericUpDown)(setup, "numFont").Value = 50
            Assert.Equal(50, top.Font.Size)

            Dim swatch As Label = Ctl(Of Label)(setup, "lblSetBack")
            ' Queued before the click because clicking the swatch opens a modal colour dialog.
            WhenShown(PickColour(Color.White))
            Click(swatch)
            Assert.Equal(Color.White.ToArgb, swatch.BackColor.ToArgb)
            Assert.Equal(Color.White.ToArgb, back.ForeColor.ToArgb)
            ' Only the back colour changes; the top preview keeps its default yellow.
            Assert.Equal(Color.Yellow.ToArgb, top.ForeColor.ToArgb)
        End Using
    End Sub

    <Fact>
    Sub ShellOptionWarnsThenWritesOrDeletesTheShellValue()
        ' Starts with no Shell value; the False argument keeps DeleteValue from throwing when the
        ' value is absent.
        Registry.CurrentUser.CreateSubKey(WINLOGON).DeleteValue("Shell", False)
        Dim ini As String = Path.GetTempFileName()
        Dim said As New List(Of String)
        ' Records the text of every message box shown, then dismisses it.
        Dim answer As Action(Of Form) = Sub(box)
                                            said.Add(MessageText(box))
                                            ClickButton(box, "OK")
                                        End Sub

        Dim setup As frmSetup = OpenSetup(ini)
        WhenShown(answer)
        Ctl(Of CheckBox)(setup, "chkShell").Checked = True
        ' Checking the box warns exactly once, and the warning mentions experts.
        Assert.Contains("expert", said.Single())
        Ctl(Of Button)(setup, "btnOk").PerformClick()
        ' The stored path has each backslash doubled, so C:\a\b.exe is expected as C:\\a\\b.exe.
        Assert.Equal(Replace(Application.ExecutablePath, "\", "\\"), Registry.CurrentUser.OpenSubKey(WINLOGON).GetValue("Shell"))

        said.Clear()
        ' The watcher runs while Setup loads, so any warning on opening would be recorded; it is
        ' disposed before the checkbox changes.
        Dim watch As Timer = WhenShown(answer)
        setup = OpenSetup(ini)
        watch.Dispose()
        Assert.Empty(said)
        Assert.True(Ctl(Of CheckBox)(setup, "chkShell").Checked)
        Ctl(Of CheckBox)(setup, "chkShell").Checked = False
        Ctl(Of Button)(setup, "btnOk").PerformClick()
        ' Unchecking removes the value on OK and, unlike checking, shows no warning.
        Assert.Null(Registry.CurrentUser.OpenSubKey(WINLOGON).GetValue("Shell"))
        Assert.Empty(said)
    End Sub

    <Fact>
    Sub OkSavesEveryFieldAndCancelSavesNothing()
        Dim ini As String = Path.GetTempFileName()
        Dim setup As frmSetup = OpenSetup(ini)
        ' Four boxes per simulator: executable, alternate, tables and screenshots.
        Dim names As String() = {"txtFpExe", "txtFpAlt", "txtfpTables", "txtFpScr", "txtvpExe", "txtvpAlt", "txtvpTables", "txtVpScr",
                                 "txtVpxExe", "txtVpxAlt", "txtVpxTables", "txtVpxScr"}
        For Each name As String In names
            ' Each box holds "/" plus its own name, so every saved value traces back to its box.
            Box(setup, name).Text = "/" & name
        Next
        Ctl(Of CheckBox)(setup, "chkKeys").Checked = True
        Ctl(Of CheckBox)(setup, "chkSound").Checked = False
        Ctl(Of ComboBox)(setup, "cmbFont").SelectedItem = "DejaVu Serif"
        Ctl(Of NumericUpDown)(setup, "numFont").Value = 40
        ' Sets the swatch colour directly, and OK reads it as the new top colour.
        Ctl(Of Label)(setup, "lblSetTop").BackColor = Color.Blue
        Ctl(Of Button)(setup, "btnOk").PerformClick()
        Assert.True(setup.IsDisposed)

        ' Empties the records so the values checked next can only come from the file.
        Progs = New Prog(2) {}
        ReadINI(ini)
        Dim saved As Prog() = Progs
        ' Tables and screenshot folders come back with a trailing backslash, while executables and
        ' alternates stay as typed.
        Assert.Equal({"/txtFpExe", "/txtFpAlt", "/txtfpTables\", "/txtFpScr\"}, {saved(0).Exe, saved(0).Alt, saved(0).Tables, saved(0).Screens})
        Assert.Equal({"/txtvpExe", "/txtvpAlt", "/txtvpTables\", "/txtVpScr\"}, {saved(1).Exe, saved(1).Alt, saved(1).Tables, saved(1).Screens})
        Assert.Equal({"/txtVpxExe", "/txtVpxAlt", "/txtVpxTables\", "/txtVpxScr\"}, {saved(2).Exe, saved(2).Alt, saved(2).Tables, saved(2).Screens})
        Assert.True(keysAlternate)
        Assert.False(playSound)
        ' This flag was not changed in the form, so it and the style and back colour below keep
        ' their defaults.
        Assert.True(alwaysClose)
        Assert.Equal("DejaVu Serif", FontName)
        Assert.Equal(40, FontSize)
        Assert.Equal(FontStyle.Regular, FontType)
        Assert.Equal(Color.Blue.ToArgb, TopFontColor.ToArgb)
        Assert.Equal(Color.Red.ToArgb, BackFontColor.ToArgb)

        Dim before As String = File.ReadAllText(ini)
        setup = OpenSetup(ini)
        Assert.Equal("/txtVpxAlt", Box(setup, "txtVpxAlt").Text)
        Box(setup, "txtVpxAlt").Text = "/changed"
        Ctl(Of Button)(setup, "btnCancel").PerformClick()
        Assert.True(setup.IsDisposed)
        ' Cancel neither rewrites the file nor changes the shared records.
        Assert.Equal(before, File.ReadAllText(ini))
        Assert.Equal("/txtVpxAlt", Progs(2).Alt)
    End Sub

    <Fact>
    Sub AutoSearchAsksFirstThenFillsTheRowsOfTheExecutablesFound()
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim exes As String() = {Path.Combine(dir, "fp", "Future Pinball.exe"), Path.Combine(dir, "a", "vp", "VPinball.exe"), Path.Combine(dir, "VPinballX.exe")}
        For Each exe As String In exes
            Directory.CreateDirectory(Path.GetDirectoryName(exe))
            File.WriteAllText(exe, "")
        Next
        Using setup As frmSetup = OpenSetup(Path.GetTempFileName())
            Dim asked As String = Nothing
            WhenShown(Sub(box)
                          asked = MessageText(box)
                          ClickButton(box, "No")
                      End Sub)
            ' Answering No to the confirmation leaves the boxes at their "?" defaults.
            Ctl(Of Button)(setup, "btnSearch").PerformClick()
            Assert.StartsWith("Are you sure?", asked)
            Assert.Equal("?", Box(setup, "txtFpExe").Text)

            Box(setup, "txtVpxTables").Text = "kept"
            ' With the VPX executable gone, only two of the three executables can be found.
            File.Delete(exes(2))
            ' Called directly to skip the confirmation and search the temp folder; VPinball.exe
            ' two levels down is still found.
            setup.SearchExecutables(dir)
            Assert.Equal({exes(0), Path.GetDirectoryName(exes(0)) & "\tables\"}, {Box(setup, "txtFpExe").Text, Box(setup, "txtfpTables").Text})
            Assert.Equal({exes(1), Path.GetDirectoryName(exes(1)) & "\tables\"}, {Box(setup, "txtvpExe").Text, Box(setup, "txtvpTables").Text})
            ' A simulator that is not found leaves its row untouched, including the preset tables
            ' text.
            Assert.Equal({"?", "kept"}, {Box(setup, "txtVpxExe").Text, Box(setup, "txtVpxTables").Text})
        End Using
        Directory.Delete(dir, True)
    End Sub

End Class
