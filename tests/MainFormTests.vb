Imports System.IO
Imports System.Reflection

Public Class MainFormTests

    <Fact>
    Sub StartOpensTheWindowFromTheIniOrAtTheDefaults()
        ' Points the shared INI path at this test's file before the default form's Load reads it.
        INI_FILE = Path.GetTempFileName()
        ' Style=3 is expected back as Bold Or Italic (1 Or 2), and TopColor as the ARGB value of
        ' Blue.
        File.WriteAllText(INI_FILE, "[General]" & vbCrLf & "LastX=20" & vbCrLf & "LastY=30" & vbCrLf & "LastW=500" & vbCrLf &
                          "LastH=400" & vbCrLf & "ListWidth=200" & vbCrLf & "LastProg=2" & vbCrLf & "[Prog_1]" & vbCrLf &
                          "Exe=/vp/VPinball.exe" & vbCrLf & "[Fonts]" & vbCrLf & "Style=3" & vbCrLf & "TopColor=-16776961" & vbCrLf)
        Dim main As MainForm = Global.FPRocket.My.MyProject.Forms.MainForm
        main.Show()
        Assert.Equal(New Rectangle(20, 30, 500, 400), main.Bounds)
        Assert.Equal(200, main.lstTables.Width)
        Assert.Equal(2, Flipper)
        Assert.Equal("VPinball.exe", Progs(1).ExeName)
        ' There is no [Prog_0] section, so Future Pinball's executable keeps the "?" default.
        Assert.Equal("?", Progs(0).Exe)
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic, FontType)
        Assert.Equal(Color.Blue.ToArgb, TopFontColor.ToArgb)
        main.Close()

        File.Delete(INI_FILE)
        ' Close disposed the default instance, so this creates a new form whose Load reads the INI
        ' again.
        main = Global.FPRocket.My.MyProject.Forms.MainForm
        main.Show()
        Assert.Equal(New Rectangle(100, 100, 769, 426), main.Bounds)
        Assert.Equal("INTERNAL FONT", FontName)
        Assert.Equal(24, FontSize)
        Assert.Equal(Color.Red.ToArgb, BackFontColor.ToArgb)
        main.Close()
    End Sub

    <Fact>
    Sub HotkeyMessageSaysTheHotkeyWasPressed()
        INI_FILE = Path.GetTempFileName()
        Dim main As MainForm = Global.FPRocket.My.MyProject.Forms.MainForm
        main.Show()
        Dim said As String = Nothing
        ' Queued before the message is sent because the box is modal; the timer answers it from
        ' inside the box's own loop.
        WhenShown(Sub(box)
                      said = MessageText(box)
                      ClickButton(box, "OK")
                  End Sub)
        Dim args As Object() = {Message.Create(main.Handle, WM_HOTKEY, New IntPtr(1), IntPtr.Zero)}
        ' WndProc is protected, so the test invokes it by reflection with a WM_HOTKEY whose wParam
        ' of 1 matches the id registered on load.
        GetType(MainForm).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, args)
        Assert.Equal("The hotkey was pressed", said)
        main.Close()
    End Sub

End Class
