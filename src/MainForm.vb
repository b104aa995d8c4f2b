''' <summary>
''' Main window with a table list docked on the left and a Setup button pinned to the top-right
''' corner. Load reads the INI into the shared settings, restores the saved bounds and registers
''' Ctrl+Alt+X as hotkey 1, which closing unregisters. WndProc forwards WM_HOTKEY to
''' handleHotKeyEvent.
''' </summary>
Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend lstTables As New ListBox
    Private WithEvents btnSetup As New Button

    Public Sub New()
        lstTables.Dock = DockStyle.Left
        btnSetup.Text = "Setup"
        btnSetup.Location = New Point(ClientSize.Width - btnSetup.Width - 10, 10)
        btnSetup.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Controls.Add(lstTables)
        Controls.Add(btnSetup)
        Text = "FPRocket"
    End Sub

    Sub MainFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come before SetBounds, which uses the LastX to LastH values this call sets.
        ReadINI(INI_FILE)
        SetBounds(LastX, LastY, LastW, LastH)
        regHotkey(Me, 1, "X", KeyModifier.Control Or KeyModifier.Alt)
    End Sub

    Sub MainFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        unregHotkeys(Me, 1)
    End Sub

    Sub BtnSetupClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        Using setup As New frmSetup
            setup.ShowDialog(Me)
        End Using
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_HOTKEY Then handleHotKeyEvent(m.WParam)
        MyBase.WndProc(m)
    End Sub

End Class
