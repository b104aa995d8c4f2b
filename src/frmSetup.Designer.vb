<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
    Inherits System.Windows.Forms.Form
    
    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.label1 = New System.Windows.Forms.Label()
        Me.txtFpExe = New System.Windows.Forms.TextBox()
        Me.btnfpExe = New System.Windows.Forms.Button()
        Me.fldDirs = New System.Windows.Forms.FolderBrowserDialog()
        Me.opnFile = New System.Windows.Forms.OpenFileDialog()
        Me.btnfpTables = New System.Windows.Forms.Button()
        Me.txtfpTables = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.btnvpTables = New System.Windows.Forms.Button()
        Me.txtvpTables = New System.Windows.Forms.TextBox()
        Me.btnvpExe = New System.Windows.Forms.Button()
        Me.txtvpExe = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnVpxTables = New System.Windows.Forms.Button()
        Me.txtVpxTables = New System.Windows.Forms.TextBox()
        Me.btnVpxExe = New System.Windows.Forms.Button()
        Me.txtVpxExe = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.picLink = New System.Windows.Forms.PictureBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.cmbFont = New System.Windows.Forms.ComboBox()
        Me.lblBack = New System.Windows.Forms.Label()
        Me.numFont = New System.Windows.Forms.NumericUpDown()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.lblSetTop = New System.Windows.Forms.Label()
        Me.lblSetBack = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.clrDialog = New System.Windows.Forms.ColorDialog()
        Me.lblTop = New System.Windows.Forms.Label()
        Me.picFont = New System.Windows.Forms.PictureBox()
        Me.btnfpAlt = New System.Windows.Forms.Button()
        Me.txtFpAlt = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.btnvpAlt = New System.Windows.Forms.Button()
        Me.txtvpAlt = New System.Windows.Forms.TextBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.label14 = New System.Windows.Forms.Label()
        Me.label15 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label16 = New System.Windows.Forms.Label()
        Me.label17 = New System.Windows.Forms.Label()
        Me.btnVpxAlt = New System.Windows.Forms.Button()
        Me.txtVpxAlt = New System.Windows.Forms.TextBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.chkShell = New System.Windows.Forms.CheckBox()
        Me.chkKeys = New System.Windows.Forms.CheckBox()
        Me.btnFpScr = New System.Windows.Forms.Button()
        Me.txtFpScr = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label18 = New System.Windows.Forms.Label()
        Me.btnVpScr = New System.Windows.Forms.Button()
        Me.txtVpScr = New System.Windows.Forms.TextBox()
        Me.label19 = New System.Windows.Forms.Label()
        Me.btnVpxScr = New System.Windows.Forms.Button()
        Me.txtVpxScr = New System.Windows.Forms.TextBox()
        Me.chkClose = New System.Windows.Forms.CheckBox()
        Me.chkSound = New System.Windows.Forms.CheckBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        CType(Me.picLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(8, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(91, 17)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Future Pinball"
        '
        'txtFpExe
        '
        Me.txtFpExe.Location = New System.Drawing.Point(79, 29)
        Me.txtFpExe.Name = "txtFpExe"
        Me.txtFpExe.Size = New System.Drawing.Size(321, 20)
        Me.txtFpExe.TabIndex = 1
        '
        'btnfpExe
        '
        Me.btnfpExe.Location = New System.Drawing.Point(406, 29)
        Me.btnfpExe.Name = "btnfpExe"
        Me.btnfpExe.Size = New System.Drawing.Size(35, 19)
        Me.btnfpExe.TabIndex = 2
        Me.btnfpExe.Tag = "f"
        Me.btnfpExe.Text = "..."
        Me.btnfpExe.UseVisualStyleBackColor = True
        AddHandler Me.btnfpExe.Click, AddressOf Me.BtnfpExeClick
        '
        'opnFile
        '
        Me.opnFile.Filter = "Executables|*.exe"
        '
        'btnfpTables
        '
        Me.btnfpTables.Location = New System.Drawing.Point(406, 81)
        Me.btnfpTables.Name = "btnfpTables"
        Me.btnfpTables.Size = New System.Drawing.Size(35, 19)
        Me.btnfpTables.TabIndex = 6
        Me.btnfpTables.Tag = "f"
        Me.btnfpTables.Text = "..."
        Me.btnfpTables.UseVisualStyleBackColor = True
        AddHandler Me.btnfpTables.Click, AddressOf Me.BtnfpTablesClick
        '
        'txtfpTables
        '
        Me.txtfpTables.Location = New System.Drawing.Point(79, 81)
        Me.txtfpTables.Name = "txtfpTables"
        Me.txtfpTables.Size = New System.Drawing.Size(321, 20)
        Me.txtfpTables.TabIndex = 5
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(8, 84)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(65, 18)
        Me.label2.TabIndex = 3
        Me.label2.Text = "Tables"
        '
        'btnvpTables
        '
        Me.btnvpTables.Location = New System.Drawing.Point(406, 208)
        Me.btnvpTables.Name = "btnvpTables"
        Me.btnvpTables.Size = New System.Drawing.Size(35, 19)
        Me.btnvpTables.TabIndex = 12
        Me.btnvpTables.Tag = "v"
        Me.btnvpTables.Text = "..."
        Me.btnvpTables.UseVisualStyleBackColor = True
        AddHandler Me.btnvpTables.Click, AddressOf Me.BtnfpTablesClick
        '
        'txtvpTables
        '
        Me.txtvpTables.Location = New System.Drawing.Point(79, 206)
        Me.txtvpTables.Name = "txtvpTables"
        Me.txtvpTables.Size = New System.Drawing.Size(321, 20)
        Me.txtvpTables.TabIndex = 11
        '
        'btnvpExe
        '
        Me.btnvpExe.Location = New System.Drawing.Point(406, 154)
        Me.btnvpExe.Name = "btnvpExe"
        Me.btnvpExe.Size = New System.Drawing.Size(35, 19)
        Me.btnvpExe.TabIndex = 8
        Me.btnvpExe.Tag = "v"
        Me.btnvpExe.Text = "..."
        Me.btnvpExe.UseVisualStyleBackColor = True
        AddHandler Me.btnvpExe.Click, AddressOf Me.BtnfpExeClick
        '
        'txtvpExe
        '
        Me.txtvpExe.Location = New System.Drawing.Point(79, 154)
        Me.txtvpExe.Name = "txtvpExe"
        Me.txtvpExe.Size = New System.Drawing.Size(321, 20)
        Me.txtvpExe.TabIndex = 7
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(8, 134)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(91, 17)
        Me.label4.TabIndex = 6
        Me.label4.Text = "Visual Pinball"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(522, 380)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(104, 27)
        Me.btnOk.TabIndex = 21
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        AddHandler Me.btnOk.Click, AddressOf Me.BtnOkClick
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(632, 380)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 27)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "CANCEL"
        Me.btnCancel.UseVisualStyleBackColor = True
        AddHandler Me.btnCancel.Click, AddressOf Me.BtnCancelClick
        '
        'btnVpxTables
        '
        Me.btnVpxTables.Location = New System.Drawing.Point(406, 327)
        Me.btnVpxTables.Name = "btnVpxTables"
        Me.btnVpxTables.Size = New System.Drawing.Size(35, 19)
        Me.btnVpxTables.TabIndex = 18
        Me.btnVpxTables.Tag = "x"
        Me.btnVpxTables.Text = "..."
        Me.btnVpxTables.UseVisualStyleBackColor = True
        AddHandler Me.btnVpxTables.Click, AddressOf Me.BtnfpTablesClick
        '
        'txtVpxTables
        '
        Me.txtVpxTables.Location = New System.Drawing.Point(79, 327)
        Me.txtVpxTables.Name = "txtVpxTables"
        Me.txtVpxTables.Size = New System.Drawing.Size(321, 20)
        Me.txtVpxTables.TabIndex = 17
        '
        'btnVpxExe
        '
        Me.btnVpxExe.Location = New System.Drawing.Point(406, 275)
        Me.btnVpxExe.Name = "btnVpxExe"
        Me.btnVpxExe.Size = New System.Drawing.Size(35, 19)
        Me.btnVpxExe.TabIndex = 14
        Me.btnVpxExe.Tag = "x"
        Me.btnVpxExe.Text = "..."
        Me.btnVpxExe.UseVisualStyleBackColor = True
        AddHandler Me.btnVpxExe.Click, AddressOf Me.BtnfpExeClick
        '
        'txtVpxExe
        '
        Me.txtVpxExe.Location = New System.Drawing.Point(79, 275)
        Me.txtVpxExe.Name = "txtVpxExe"
        Me.txtVpxExe.Size = New System.Drawing.Size(321, 20)
        Me.txtVpxExe.TabIndex = 13
        '
        'label6
        '
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.Location = New System.Drawing.Point(8, 255)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(108, 17)
        Me.label6.TabIndex = 14
        Me.label6.Text = "Visual Pinball X"
        '
        'picLink
        '
        Me.picLink.Cursor = System.Windows.Forms.Cursors.Help
        Me.picLink.Image = My.Resources.backblue
        Me.picLink.Location = New System.Drawing.Point(612, 301)
        Me.picLink.Name = "picLink"
        Me.picLink.Size = New System.Drawing.Size(132, 36)
        Me.picLink.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLink.TabIndex = 20
        Me.picLink.TabStop = False
        AddHandler Me.picLink.Click, AddressOf Me.PicLinkClick
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(451, 129)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(72, 17)
        Me.label7.TabIndex = 21
        Me.label7.Text = "Text Font"
        '
        'cmbFont
        '
        Me.cmbFont.FormattingEnabled = True
        Me.cmbFont.Location = New System.Drawing.Point(529, 126)
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.Size = New System.Drawing.Size(214, 21)
        Me.cmbFont.TabIndex = 19
        AddHandler Me.cmbFont.TextUpdate, AddressOf Me.CmbFontSelectedValueChanged
        AddHandler Me.cmbFont.SelectedValueChanged, AddressOf Me.CmbFontSelectedValueChanged
        '
        'lblBack
        '
        Me.lblBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBack.Location = New System.Drawing.Point(467, 19)
        Me.lblBack.Name = "lblBack"
        Me.lblBack.Size = New System.Drawing.Size(292, 104)
        Me.lblBack.TabIndex = 23
        Me.lblBack.Text = "Font Test"
        Me.lblBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numFont
        '
        Me.numFont.Location = New System.Drawing.Point(529, 155)
        Me.numFont.Maximum = New Decimal(New Integer() {78, 0, 0, 0})
        Me.numFont.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numFont.Name = "numFont"
        Me.numFont.Size = New System.Drawing.Size(78, 20)
        Me.numFont.TabIndex = 20
        Me.numFont.Value = New Decimal(New Integer() {10, 0, 0, 0})
        AddHandler Me.numFont.ValueChanged, AddressOf Me.NumFontValueChanged
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(451, 158)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(72, 17)
        Me.label9.TabIndex = 25
        Me.label9.Text = "Size"
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(452, 190)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(72, 17)
        Me.label12.TabIndex = 26
        Me.label12.Text = "Top color"
        '
        'lblSetTop
        '
        Me.lblSetTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSetTop.Location = New System.Drawing.Point(530, 188)
        Me.lblSetTop.Name = "lblSetTop"
        Me.lblSetTop.Size = New System.Drawing.Size(62, 18)
        Me.lblSetTop.TabIndex = 27
        Me.lblSetTop.Tag = "T"
        AddHandler Me.lblSetTop.Click, AddressOf Me.LblTopClick
        '
        'lblSetBack
        '
        Me.lblSetBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSetBack.Location = New System.Drawing.Point(674, 188)
        Me.lblSetBack.Name = "lblSetBack"
        Me.lblSetBack.Size = New System.Drawing.Size(62, 18)
        Me.lblSetBack.TabIndex = 29
        Me.lblSetBack.Tag = "B"
        AddHandler Me.lblSetBack.Click, AddressOf Me.LblTopClick
        '
        'label11
        '
        Me.label11.Location = New System.Drawing.Point(604, 190)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(72, 17)
        Me.label11.TabIndex = 28
        Me.label11.Text = "Back color"
        '
        'lblTop
        '
        Me.lblTop.BackColor = System.Drawing.SystemColors.Control
        Me.lblTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTop.Location = New System.Drawing.Point(488, 34)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(292, 104)
        Me.lblTop.TabIndex = 30
        Me.lblTop.Text = "Font Test"
        Me.lblTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picFont
        '
        Me.picFont.Image = My.Resources.fontback
        Me.picFont.Location = New System.Drawing.Point(452, 9)
        Me.picFont.Name = "picFont"
        Me.picFont.Size = New System.Drawing.Size(292, 104)
        Me.picFont.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFont.TabIndex = 31
        Me.picFont.TabStop = False
        '
        'btnfpAlt
        '
        Me.btnfpAlt.Location = New System.Drawing.Point(406, 55)
        Me.btnfpAlt.Name = "btnfpAlt"
        Me.btnfpAlt.Size = New System.Drawing.Size(35, 19)
        Me.btnfpAlt.TabIndex = 4
        Me.btnfpAlt.Tag = "fa"
        Me.btnfpAlt.Text = "..."
        Me.btnfpAlt.UseVisualStyleBackColor = True
        AddHandler Me.btnfpAlt.Click, AddressOf Me.BtnfpExeClick
        '
        'txtFpAlt
        '
        Me.txtFpAlt.Location = New System.Drawing.Point(79, 55)
        Me.txtFpAlt.Name = "txtFpAlt"
        Me.txtFpAlt.Size = New System.Drawing.Size(321, 20)
        Me.txtFpAlt.TabIndex = 3
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(8, 32)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(65, 16)
        Me.label8.TabIndex = 34
        Me.label8.Text = "Executable"
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(8, 58)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(65, 19)
        Me.label10.TabIndex = 35
        Me.label10.Text = "Alternative"
        '
        'btnvpAlt
        '
        Me.btnvpAlt.Location = New System.Drawing.Point(406, 180)
        Me.btnvpAlt.Name = "btnvpAlt"
        Me.btnvpAlt.Size = New System.Drawing.Size(35, 19)
        Me.btnvpAlt.TabIndex = 10
        Me.btnvpAlt.Tag = "va"
        Me.btnvpAlt.Text = "..."
        Me.btnvpAlt.UseVisualStyleBackColor = True
        AddHandler Me.btnvpAlt.Click, AddressOf Me.BtnfpExeClick
        '
        'txtvpAlt
        '
        Me.txtvpAlt.Location = New System.Drawing.Point(79, 180)
        Me.txtvpAlt.Name = "txtvpAlt"
        Me.txtvpAlt.Size = New System.Drawing.Size(321, 20)
        Me.txtvpAlt.TabIndex = 9
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(8, 183)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(65, 19)
        Me.label13.TabIndex = 40
        Me.label13.Text = "Alternative"
        '
        'label14
        '
        Me.label14.Location = New System.Drawing.Point(8, 157)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(65, 16)
        Me.label14.TabIndex = 39
        Me.label14.Text = "Executable"
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(8, 209)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(65, 18)
        Me.label15.TabIndex = 38
        Me.label15.Text = "Tables"
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(8, 304)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(65, 19)
        Me.label3.TabIndex = 43
        Me.label3.Text = "Alternative"
        '
        'label16
        '
        Me.label16.Location = New System.Drawing.Point(8, 278)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(65, 16)
        Me.label16.TabIndex = 42
        Me.label16.Text = "Executable"
        '
        'label17
        '
        Me.label17.Location = New System.Drawing.Point(8, 330)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(65, 18)
        Me.label17.TabIndex = 41
        Me.label17.Text = "Tables"
        '
        'btnVpxAlt
        '
        Me.btnVpxAlt.Location = New System.Drawing.Point(406, 301)
        Me.btnVpxAlt.Name = "btnVpxAlt"
        Me.btnVpxAlt.Size = New System.Drawing.Size(35, 19)
        Me.btnVpxAlt.TabIndex = 16
        Me.btnVpxAlt.Tag = "xa"
        Me.btnVpxAlt.Text = "..."
        Me.btnVpxAlt.UseVisualStyleBackColor = True
        AddHandler Me.btnVpxAlt.Click, AddressOf Me.BtnfpExeClick
        '
        'txtVpxAlt
        '
        Me.txtVpxAlt.Location = New System.Drawing.Point(79, 301)
        Me.txtVpxAlt.Name = "txtVpxAlt"
        Me.txtVpxAlt.Size = New System.Drawing.Size(321, 20)
        Me.txtVpxAlt.TabIndex = 15
        Me.txtVpxAlt.Tag = "xa"
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Help
        Me.picLogo.Image = My.Resources.fprocket_1
        Me.picLogo.Location = New System.Drawing.Point(460, 224)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(283, 71)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 44
        Me.picLogo.TabStop = False
        AddHandler Me.picLogo.Click, AddressOf Me.PicLinkClick
        '
        'chkShell
        '
        Me.chkShell.Location = New System.Drawing.Point(12, 379)
        Me.chkShell.Name = "chkShell"
        Me.chkShell.Size = New System.Drawing.Size(256, 18)
        Me.chkShell.TabIndex = 45
        Me.chkShell.Text = "Use FP Rocket as unique windows Shell (expert)"
        Me.chkShell.UseVisualStyleBackColor = True
        AddHandler Me.chkShell.CheckedChanged, AddressOf Me.ChkShellCheckedChanged
        '
        'chkKeys
        '
        Me.chkKeys.Location = New System.Drawing.Point(12, 403)
        Me.chkKeys.Name = "chkKeys"
        Me.chkKeys.Size = New System.Drawing.Size(225, 18)
        Me.chkKeys.TabIndex = 46
        Me.chkKeys.Text = "Use alternate navigation keys (shift, 1, 5)"
        Me.chkKeys.UseVisualStyleBackColor = True
        '
        'btnFpScr
        '
        Me.btnFpScr.Location = New System.Drawing.Point(406, 107)
        Me.btnFpScr.Name = "btnFpScr"
        Me.btnFpScr.Size = New System.Drawing.Size(35, 19)
        Me.btnFpScr.TabIndex = 49
        Me.btnFpScr.Tag = "f"
        Me.btnFpScr.Text = "..."
        Me.btnFpScr.UseVisualStyleBackColor = True
        AddHandler Me.btnFpScr.Click, AddressOf Me.BtnFpScrClick
        '
        'txtFpScr
        '
        Me.txtFpScr.Location = New System.Drawing.Point(79, 107)
        Me.txtFpScr.Name = "txtFpScr"
        Me.txtFpScr.Size = New System.Drawing.Size(321, 20)
        Me.txtFpScr.TabIndex = 48
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(8, 110)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(65, 18)
        Me.label5.TabIndex = 47
        Me.label5.Text = "Screens"
        '
        'label18
        '
        Me.label18.Location = New System.Drawing.Point(8, 235)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(65, 18)
        Me.label18.TabIndex = 52
        Me.label18.Text = "Screens"
        '
        'btnVpScr
        '
        Me.btnVpScr.Location = New System.Drawing.Point(406, 234)
        Me.btnVpScr.Name = "btnVpScr"
        Me.btnVpScr.Size = New System.Drawing.Size(35, 19)
        Me.btnVpScr.TabIndex = 51
        Me.btnVpScr.Tag = "v"
        Me.btnVpScr.Text = "..."
        Me.btnVpScr.UseVisualStyleBackColor = True
        AddHandler Me.btnVpScr.Click, AddressOf Me.BtnFpScrClick
        '
        'txtVpScr
        '
        Me.txtVpScr.Location = New System.Drawing.Point(79, 232)
        Me.txtVpScr.Name = "txtVpScr"
        Me.txtVpScr.Size = New System.Drawing.Size(321, 20)
        Me.txtVpScr.TabIndex = 50
        '
        'label19
        '
        Me.label19.Location = New System.Drawing.Point(8, 356)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(65, 18)
        Me.label19.TabIndex = 55
        Me.label19.Text = "Screens"
        '
        'btnVpxScr
        '
        Me.btnVpxScr.Location = New System.Drawing.Point(406, 353)
        Me.btnVpxScr.Name = "btnVpxScr"
        Me.btnVpxScr.Size = New System.Drawing.Size(35, 19)
        Me.btnVpxScr.TabIndex = 54
        Me.btnVpxScr.Tag = "x"
        Me.btnVpxScr.Text = "..."
        Me.btnVpxScr.UseVisualStyleBackColor = True
        AddHandler Me.btnVpxScr.Click, AddressOf Me.BtnFpScrClick
        '
        'txtVpxScr
        '
        Me.txtVpxScr.Location = New System.Drawing.Point(79, 353)
        Me.txtVpxScr.Name = "txtVpxScr"
        Me.txtVpxScr.Size = New System.Drawing.Size(321, 20)
        Me.txtVpxScr.TabIndex = 53
        '
        'chkClose
        '
        Me.chkClose.Location = New System.Drawing.Point(274, 379)
        Me.chkClose.Name = "chkClose"
        Me.chkClose.Size = New System.Drawing.Size(177, 18)
        Me.chkClose.TabIndex = 56
        Me.chkClose.Text = "Always try to close VP program"
        Me.chkClose.UseVisualStyleBackColor = True
        '
        'chkSound
        '
        Me.chkSound.Location = New System.Drawing.Point(274, 403)
        Me.chkSound.Name = "chkSound"
        Me.chkSound.Size = New System.Drawing.Size(177, 18)
        Me.chkSound.TabIndex = 57
        Me.chkSound.Text = "Play sound at start"
        Me.chkSound.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(460, 305)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(104, 27)
        Me.btnSearch.TabIndex = 58
        Me.btnSearch.Text = "Auto Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        AddHandler Me.btnSearch.Click, AddressOf Me.BtnSearchClick
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 425)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.chkSound)
        Me.Controls.Add(Me.chkClose)
        Me.Controls.Add(Me.label19)
        Me.Controls.Add(Me.btnVpxScr)
        Me.Controls.Add(Me.txtVpxScr)
        Me.Controls.Add(Me.label18)
        Me.Controls.Add(Me.btnVpScr)
        Me.Controls.Add(Me.txtVpScr)
        Me.Controls.Add(Me.btnFpScr)
        Me.Controls.Add(Me.txtFpScr)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.chkKeys)
        Me.Controls.Add(Me.chkShell)
        Me.Controls.Add(Me.btnVpxAlt)
        Me.Controls.Add(Me.txtVpxAlt)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label16)
        Me.Controls.Add(Me.label17)
        Me.Controls.Add(Me.label13)
        Me.Controls.Add(Me.label14)
        Me.Controls.Add(Me.label15)
        Me.Controls.Add(Me.btnvpAlt)
        Me.Controls.Add(Me.txtvpAlt)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.btnfpAlt)
        Me.Controls.Add(Me.txtFpAlt)
        Me.Controls.Add(Me.lblTop)
        Me.Controls.Add(Me.lblBack)
        Me.Controls.Add(Me.picFont)
        Me.Controls.Add(Me.lblSetBack)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.lblSetTop)
        Me.Controls.Add(Me.label12)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.numFont)
        Me.Controls.Add(Me.cmbFont)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.picLink)
        Me.Controls.Add(Me.btnVpxTables)
        Me.Controls.Add(Me.txtVpxTables)
        Me.Controls.Add(Me.btnVpxExe)
        Me.Controls.Add(Me.txtVpxExe)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnvpTables)
        Me.Controls.Add(Me.txtvpTables)
        Me.Controls.Add(Me.btnvpExe)
        Me.Controls.Add(Me.txtvpExe)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.btnfpTables)
        Me.Controls.Add(Me.txtfpTables)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.btnfpExe)
        Me.Controls.Add(Me.txtFpExe)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.picLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.Text = "Setup"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        AddHandler Load, AddressOf Me.FrmSetupLoad
        CType(Me.picLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private btnSearch As System.Windows.Forms.Button
    Private picLogo As System.Windows.Forms.PictureBox
    Private chkShell As System.Windows.Forms.CheckBox
    Private chkKeys As System.Windows.Forms.CheckBox
    Private btnFpScr As System.Windows.Forms.Button
    Private txtFpScr As System.Windows.Forms.TextBox
    Private label5 As System.Windows.Forms.Label
    Private label18 As System.Windows.Forms.Label
    Private btnVpScr As System.Windows.Forms.Button
    Private txtVpScr As System.Windows.Forms.TextBox
    Private label19 As System.Windows.Forms.Label
    Private btnVpxScr As System.Windows.Forms.Button
    Private txtVpxScr As System.Windows.Forms.TextBox
    Private chkClose As System.Windows.Forms.CheckBox
    Private chkSound As System.Windows.Forms.CheckBox
    Private txtVpxAlt As System.Windows.Forms.TextBox
    Private btnVpxAlt As System.Windows.Forms.Button
    Private label17 As System.Windows.Forms.Label
    Private label16 As System.Windows.Forms.Label
    Private label15 As System.Windows.Forms.Label
    Private label14 As System.Windows.Forms.Label
    Private label13 As System.Windows.Forms.Label
    Private txtvpAlt As System.Windows.Forms.TextBox
    Private btnvpAlt As System.Windows.Forms.Button
    Private btnfpAlt As System.Windows.Forms.Button
    Private txtFpAlt As System.Windows.Forms.TextBox
    Private label10 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private picFont As System.Windows.Forms.PictureBox
    Private lblTop As System.Windows.Forms.Label
    Private clrDialog As System.Windows.Forms.ColorDialog
    Private label11 As System.Windows.Forms.Label
    Private lblSetBack As System.Windows.Forms.Label
    Private lblSetTop As System.Windows.Forms.Label
    Private label12 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Private numFont As System.Windows.Forms.NumericUpDown
    Private lblBack As System.Windows.Forms.Label
    Private cmbFont As System.Windows.Forms.ComboBox
    Private label7 As System.Windows.Forms.Label
    Private picLink As System.Windows.Forms.PictureBox
    Private label6 As System.Windows.Forms.Label
    Private txtVpxExe As System.Windows.Forms.TextBox
    Private btnVpxExe As System.Windows.Forms.Button
    Private txtVpxTables As System.Windows.Forms.TextBox
    Private btnVpxTables As System.Windows.Forms.Button
    Private btnCancel As System.Windows.Forms.Button
    Private btnOk As System.Windows.Forms.Button
    Private label4 As System.Windows.Forms.Label
    Private txtvpExe As System.Windows.Forms.TextBox
    Private btnvpExe As System.Windows.Forms.Button
    Private label3 As System.Windows.Forms.Label
    Private txtvpTables As System.Windows.Forms.TextBox
    Private btnvpTables As System.Windows.Forms.Button
    Private label2 As System.Windows.Forms.Label
    Private txtfpTables As System.Windows.Forms.TextBox
    Private btnfpTables As System.Windows.Forms.Button
    Private opnFile As System.Windows.Forms.OpenFileDialog
    Private fldDirs As System.Windows.Forms.FolderBrowserDialog
    Private btnfpExe As System.Windows.Forms.Button
    Private txtFpExe As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
End Class
