' Lets the user edit the launcher's settings for three table programs (executable, alternate
' executable, tables folder, screens folder), the display font and its two colours, and four
' option flags. FrmSetupLoad copies the shared Progs rows and global settings into the controls.
' The browse buttons and the drive search change only the text boxes. BtnOkClick writes everything
' back to the shared state, updates the Winlogon Shell value when that option changes, and calls
' SaveINI. Cancel closes without copying anything back. The font preview is two overlaid labels
' whose fonts are rebuilt when the font name or size changes.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmSetup
    ''' <summary>
    ''' Holds the font file that FrmSetupLoad writes next to the executable, so the "INTERNAL FONT"
    ''' entry can use its first family without installing it.
    ''' </summary>
    Dim pfc As New System.Drawing.Text.PrivateFontCollection
    ''' <summary>
    ''' Stays True until FrmSetupLoad finishes, so setting chkShell from the saved value during load
    ''' does not show the shell warning.
    ''' </summary>
    Dim firstRun As Boolean = True
    Public Sub New()
        ' The InitializeComponent() call is required for Windows Forms designer support.
        Me.InitializeComponent()
    End Sub
    
    ''' <summary>
    ''' The clicked button's Tag selects one of six boxes: the main or alternate executable of each
    ''' of the three programs. Picking a main executable also resets that program's tables box to
    ''' the "tables\" folder beside it, and picking an alternate does not.
    ''' </summary>
    Sub BtnfpExeClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btnClick As Button = sender
        If btnClick.Tag Is 
        "f" Then
            opnFile.FileName = txtFpExe.Text
            ' The current text may not parse as a path, so a failure here keeps the dialog's
            ' previous start folder instead of aborting the click.
            Try
                opnFile.InitialDirectory = Path.GetDirectoryName(opnFile.FileName)
            Catch
            End Try

            ' Any result other than Cancel is taken as a confirmed pick.
            If opnFile.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtFpExe.Text = opnFile.FileName
                txtfpTables.Text = addSlash(Path.GetDirectoryName(opnFile.FileName)) &  "tables\"
            End If
        Else If btnClick.Tag Is "fa" then
            opnFile.FileName = txtFpAlt.Text
            Try
                opnFile.InitialDirectory = Path.GetDirectoryName(opnFile.FileName)
            Catch
            End Try

            If opnFile.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtFpAlt.Text = opnFile.FileName
            End If
        Else If btnClick.Tag Is "v" Then
            opnFile.FileName = txtvpExe.Text
            Try
                opnFile.InitialDirectory = Path.GetDirectoryName(opnFile.FileName)
            Catch
            End Try
            If opnFile.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtvpExe.Text = opnFile.FileName
                txtvpTables.Text = addSlash(Path.GetDirectoryName(opnFile.FileName)) &  "tables\"
            
            End If
         Else If btnClick.Tag Is "va" Then
            opnFile.FileName = txtvpAlt.Text
            Try
                opnFile.InitialDirectory = Path.GetDirectoryName(opnFile.FileName)
            Catch
            End Try

            If opnFile.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtvpAlt.Text = opnFile.FileName
            End If
        Else If btnClick.Tag Is "x" Then
            opnFile.FileName = txtVpxExe.Text
            Try
                opnFile.InitialDirectory = Path.GetDirectoryName(opnFile.FileName)
            Catch
            End Try
            If opnFile.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtVpxExe.Text = opnFile.FileName
                txtVpxTables.Text =addSlash(Path.GetDirectoryName(opnFile.FileName)) &  "tables\"
            End If
         Else If btnClick.Tag Is "xa" Then
            opnFile.FileName = txtVpxAlt.Text
            Try
                opnFile.InitialDirectory = Path.GetDirectoryName(opnFile.FileName)
            Catch
            End Try
            If opnFile.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtVpxAlt.Text = opnFile.FileName
            End If
            
        End If
    End Sub
    ''' <summary>
    ''' Same Tag scheme as BtnfpExeClick, but it picks the tables folder of the chosen program with
    ''' the folder dialog, starting from the current text.
    ''' </summary>
    Sub BtnfpTablesClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btnClick As Button = CType(sender, Button)
        If btnClick.Tag Is
        "f" Then
            fldDirs.SelectedPath = txtfpTables.Text
            If fldDirs.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtfpTables.Text = addSlash(fldDirs.SelectedPath)
            End If
        Else If btnClick.Tag Is 
        "v" Then
            fldDirs.SelectedPath = txtvpTables.Text
            If fldDirs.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtvpTables.Text =addSlash(fldDirs.SelectedPath)
            End If
        Else If btnClick.Tag Is 
        "x" Then
            fldDirs.SelectedPath = txtVpxTables.Text
            If fldDirs.ShowDialog <>
            Windows.Forms.DialogResult.Cancel Then
                txtVpxTables.Text =addSlash(fldDirs.SelectedPath)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the controls back into the shared settings, then persists them; folder paths are
    ''' passed through addSlash before storing.
    ''' </summary>
    Sub BtnOkClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Progs(0).Exe = txtFpExe.Text
        Progs(0).Alt = txtFpAlt.Text
        Progs(0).Tables = addSlash(txtfpTables.Text)
        Progs(0).Screens = addSlash(txtFpScr.Text)
        Progs(1).Exe = txtvpExe.Text
        Progs(1).Alt = txtvpAlt.Text
        Progs(1).Tables =addSlash(txtvpTables.Text)
        Progs(1).Screens = addSlash(txtVpScr.Text)
        Progs(2).Exe = txtVpxExe.Text
        Progs(2).Alt = txtVpxAlt.Text
        Progs(2).Tables = addSlash(txtVpxTables.Text)
        Progs(2).Screens = addSlash(txtVpxScr.Text)
        
        FontName = cmbFont.Text
        FontSize = CInt(numFont.Value)
        ' Stores the style the preview actually ended up with, which can be Bold or Italic after
        ' the fallback in CmbFontSelectedValueChanged.
        FontType = lblBack.Font.Style
        BackFontColor = lblSetBack.BackColor
        TopFontColor = lblSetTop.BackColor
        Dim regKey As RegistryKey
        ' The registry is touched only when the checkbox differs from the current isShell state,
        ' so pressing OK with no change writes nothing there.
        If chkShell.CheckState = CheckState.Checked And Not isShell Then
            regKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
            ' Writes this executable's path, with each backslash doubled, as the Shell value under
            ' the current user's Winlogon key.
            regKey.SetValue("Shell", Replace(Application.ExecutablePath, "\", "\\"))
            regKey.Close()
            isShell = True
        Else If chkShell.CheckState = CheckState.Unchecked And isShell Then
            regKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
            Try
                ' A missing Shell value makes DeleteValue throw; that is ignored so isShell can
                ' still be cleared.
                regKey.DeleteValue("Shell")
            Catch
            End Try
            regKey.Close()
            isShell = False
        End If
        keysAlternate = chkKeys.Checked
        alwaysClose = chkClose.Checked
        playSound = chkSound.Checked
        ' SaveINI runs only after every shared field above is updated, so the file gets the new
        ' values.
        SaveINI(INI_FILE)
        Me.Close()
    End Sub
    Sub BtnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must run before the user interacts, since it fills the controls from the shared settings and
    ''' sets up the preview labels.
    ''' </summary>
    Sub FrmSetupLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The embedded font resource is written out only when the file is missing; a failed
            ' write is reported but loading continues to AddFontFile.
            If My.Computer.FileSystem.FileExists(addSlash(Application.StartupPath) & "TableFont.ttf") = False Then _
           My.Computer.FileSystem.WriteAllBytes(addSlash(Application.StartupPath) & "TableFont.ttf", My.Resources.terminat, True)
        Catch
            MsgBox(Err.Number.ToString & " " & Err.Description)
        End Try
        pfc.AddFontFile(addSlash(Application.StartupPath) & "TableFont.ttf")
        Me.Icon = My.Resources.chiave
        txtFpExe.Text = Progs(0).Exe
        txtFpAlt.Text = Progs(0).Alt
        txtfpTables.Text = Progs(0).Tables
        txtFpScr.Text = Progs(0).Screens
        txtvpExe.Text = Progs(1).Exe
        txtvpAlt.Text = Progs(1).Alt
        txtvpTables.Text = Progs(1).Tables
        txtVpScr.Text = Progs(1).Screens
        txtVpxExe.Text = Progs(2).Exe
        txtVpxAlt.Text = Progs(2).Alt
        txtVpxTables.Text = Progs(2).Tables
        txtVpxScr.Text = Progs(2).Screens
        ' The internal font goes first in the list, and the installed families follow it.
        cmbFont.Items.Add("INTERNAL FONT")
        chkShell.Checked = isShell
        chkKeys.Checked = keysAlternate
        chkClose.Checked = alwaysClose
        chkSound.Checked = playSound
        Dim MyFontFamily As FontFamily
        For Each MyFontFamily In FontFamily.Families
            cmbFont.Items.Add(MyFontFamily.Name)
        Next

        lblBack.ForeColor = BackFontColor
        lblSetBack.BackColor = BackFontColor
        lblTop.ForeColor = TopFontColor
        lblSetTop.BackColor = TopFontColor

        ' Setting the name and size here can drive the preview handlers, so the preview fonts
        ' follow the saved values.
        cmbFont.Text = FontName
        numFont.Value = FontSize
        ' The top label is parented to the back label and offset by 2 pixels, which draws the two
        ' transparent texts as a shadowed pair inside picFont.
        lblBack.Parent = picFont
        lblTop.Parent = lblBack
        lblBack.BackColor = Color.Transparent
        lblTop.BackColor = Color.Transparent
        SetWindowLongW(lblBack.Handle, -20, New IntPtr(32L))
        SetWindowLongW(lblTop.Handle, -20, New IntPtr(32L))
        lblBack.Top = 0
        lblBack.Left = 0
        lblTop.Left = 2
        lblTop.Top = 2
        CenterToScreen()
        ' From here on, user changes to chkShell show the warning.
        firstRun = False

    End Sub
    ''' <summary>
    ''' Opens the web page through shell execution, so the system's default handler for the link is
    ''' used.
    ''' </summary>
    Sub PicLinkClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As New Process
        With p
            .StartInfo.UseShellExecute = True
            .StartInfo.Arguments = ""
            .StartInfo.FileName = "http://www.pinball-launcher.example/index.asp?id=108"
            .Start()
        End With
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then searches only fixed drives that report IsReady, so removable and
    ''' network drives are skipped.
    ''' </summary>
    Sub BtnSearchClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim answer As MsgBoxResult
        answer = MsgBox("Are you sure? This can take a significative amount of time...", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Auto Search")
        If answer = MsgBoxResult.Yes Then
            Dim roots As New List(Of String)
            For Each drive As DriveInfo In DriveInfo.GetDrives()
                If drive.IsReady And drive.DriveType = DriveType.Fixed Then roots.Add(drive.RootDirectory.FullName)
            Next
            SearchExecutables(roots.ToArray())
        End If
        
    End Sub
    ''' <summary>
    ''' Searches the folders and all folders below them, passing over links and folders that can't be
    ''' read, for the three executables. The first of each that is found fills its row as
    ''' BtnfpExeClick does after a file is picked; rows with nothing found keep what they had.
    ''' </summary>
    Sub SearchExecutables(ByVal ParamArray folders As String())
        Dim names As String() = {"Future Pinball.exe", "VPinball.exe", "VPinballX.exe"}
        Dim exeBoxes As TextBox() = {txtFpExe, txtvpExe, txtVpxExe}
        Dim tableBoxes As TextBox() = {txtfpTables, txtvpTables, txtVpxTables}
        Dim found(2) As Boolean
        ' The queue makes the search breadth-first. With roots C:\ and D:\, both roots are checked
        ' before any subfolder, so a copy nearer a root wins over one nested deeper.
        Dim todo As New Queue(Of String)(folders)
        Dim i As Integer
        ' Stops as soon as all three flags are set or the queue runs out.
        Do While todo.Count > 0 And Not (found(0) And found(1) And found(2))
            Dim folder As String = todo.Dequeue()
            ' A folder that can't be listed is dropped with its subtree, but any executables
            ' already found directly in it are kept.
            Try
                For i = 0 To 2
                    If Not found(i) And File.Exists(Path.Combine(folder, names(i))) Then
                        found(i) = True
                        exeBoxes(i).Text = Path.Combine(folder, names(i))
                        tableBoxes(i).Text = addSlash(folder) & "tables\"
                    End If
                Next
                For Each subFolder As DirectoryInfo In New DirectoryInfo(folder).GetDirectories()
                    If (subFolder.Attributes And FileAttributes.ReparsePoint) = 0 Then todo.Enqueue(subFolder.FullName)
                Next
            Catch
            End Try
        Loop
    End Sub
    ''' <summary>
    ''' If the chosen family rejects Regular, it tries Bold, then Italic. BtnOkClick saves the
    ''' resulting style, and the internal font always uses Regular.
    ''' </summary>
    Sub CmbFontSelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbFont.Text = "INTERNAL FONT" Then
            lblBack.Font = New Font(pfc.Families(0), Convert.ToSingle(numFont.Value), FontStyle.Regular)
            lblTop.Font = New Font(pfc.Families(0), Convert.ToSingle(numFont.Value), FontStyle.Regular)
        Else
            Try
                lblBack.Font = New Font(cmbFont.Text, Convert.ToSingle(numFont.Value), FontStyle.Regular)
                lblTop.Font = New Font(cmbFont.Text, Convert.ToSingle(numFont.Value), FontStyle.Regular)
            Catch
                Try
                    lblBack.Font = New Font(cmbFont.Text, Convert.ToSingle(numFont.Value), FontStyle.Bold)
                    lblTop.Font = New Font(cmbFont.Text, Convert.ToSingle(numFont.Value), FontStyle.Bold)
                Catch
                    lblBack.Font = New Font(cmbFont.Text, Convert.ToSingle(numFont.Value), FontStyle.Italic)
                    lblTop.Font = New Font(cmbFont.Text, Convert.ToSingle(numFont.Value), FontStyle.Italic)
                End Try
            End Try
        End If
    End Sub
    ''' <summary>
    ''' One handler serves both colour swatches, since the label comes from sender. After a
    ''' confirmed pick, both preview fore colours are re-read from their swatches, whichever one
    ''' changed.
    ''' </summary>
    Sub LblTopClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lblSet As Label = sender
        clrDialog.Color = lblSet.BackColor
        If clrDialog.ShowDialog = DialogResult.OK Then
            lblSet.BackColor = clrDialog.Color
            lblTop.ForeColor = lblSetTop.BackColor
            lblBack.ForeColor = lblSetBack.BackColor
        End If
    End Sub
    ''' <summary>
    ''' A size change rebuilds the preview fonts the same way a font name change does.
    ''' </summary>
    Sub NumFontValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CmbFontSelectedValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Only warns and never unchecks; the registry changes only when OK is pressed.
    ''' </summary>
    Sub ChkShellCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If firstRun = False Then
            If chkShell.Checked Then
                MsgBox("Warning! This enable windows to use FP Rocket as system shell." _
                       & vbCr & "Use this option only if are an expert.", _
                       MsgBoxStyle.Information, " Warning, system modify")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Tag scheme as BtnfpTablesClick, applied to each program's screens folder.
    ''' </summary>
    Sub BtnFpScrClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btnClick As Button = CType(sender, Button)
        If btnClick.Tag Is "f" Then
            fldDirs.SelectedPath = txtFpScr.Text
            If fldDirs.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                txtFpScr.Text = addSlash(fldDirs.SelectedPath)
            End If
        Else If btnClick.Tag Is "v" Then
            fldDirs.SelectedPath = txtVpScr.Text
            If fldDirs.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                txtVpScr.Text = addSlash(fldDirs.SelectedPath)
            End If
        Else If btnClick.Tag Is "x" Then
            fldDirs.SelectedPath = txtVpxScr.Text
            If fldDirs.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                txtVpxScr.Text = addSlash(fldDirs.SelectedPath)
            End If
        End If
    End Sub
End Class
