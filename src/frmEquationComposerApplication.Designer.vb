<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEquationComposerApplication
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdGenerateImageData = New System.Windows.Forms.Button
        Me.lblHeading = New System.Windows.Forms.Label
        Me.lblFooter = New System.Windows.Forms.Label
        Me.txtImagename = New System.Windows.Forms.TextBox
        Me.lblImagename = New System.Windows.Forms.Label
        Me.cboImagetype = New System.Windows.Forms.ComboBox
        Me.lblImagetype = New System.Windows.Forms.Label
        Me.cboDPI = New System.Windows.Forms.ComboBox
        Me.lblPointsize = New System.Windows.Forms.Label
        Me.lblBackground = New System.Windows.Forms.Label
        Me.lblDPI = New System.Windows.Forms.Label
        Me.cboForeground = New System.Windows.Forms.ComboBox
        Me.txtPointsize = New System.Windows.Forms.TextBox
        Me.cboBackground = New System.Windows.Forms.ComboBox
        Me.lblBasefont = New System.Windows.Forms.Label
        Me.lblForeground = New System.Windows.Forms.Label
        Me.cboBasefont = New System.Windows.Forms.ComboBox
        Me.rtxtMathML = New System.Windows.Forms.RichTextBox
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdGenerateImageFile = New System.Windows.Forms.Button
        Me.pnlPreview = New System.Windows.Forms.Panel
        Me.picPreview = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtMathMLStatus = New System.Windows.Forms.TextBox
        Me.cmdLoadMathMLFile = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkFontconfig = New System.Windows.Forms.CheckBox
        Me.chkFontinfo = New System.Windows.Forms.CheckBox
        Me.txtFontencodingsdir = New System.Windows.Forms.TextBox
        Me.chkFontencodingsdir = New System.Windows.Forms.CheckBox
        Me.txtFontinfo = New System.Windows.Forms.TextBox
        Me.txtFontconfig = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblVerbosity = New System.Windows.Forms.Label
        Me.cboVerbosity = New System.Windows.Forms.ComboBox
        Me.chkLogfile = New System.Windows.Forms.CheckBox
        Me.txtLogfile = New System.Windows.Forms.TextBox
        Me.txtImagefolder = New System.Windows.Forms.TextBox
        Me.lblImagefolder = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.cmdReadOptions = New System.Windows.Forms.Button
        Me.cmdSaveOptions = New System.Windows.Forms.Button
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtLicense = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtOptionsfile = New System.Windows.Forms.TextBox
        Me.TextBox34 = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.cmdClearSpeechString = New System.Windows.Forms.Button
        Me.rtxtSpeechString = New System.Windows.Forms.RichTextBox
        Me.cmdGenerateSpeechString = New System.Windows.Forms.Button
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.pnlPreview.SuspendLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdGenerateImageData
        '
        Me.cmdGenerateImageData.Location = New System.Drawing.Point(153, 218)
        Me.cmdGenerateImageData.Name = "cmdGenerateImageData"
        Me.cmdGenerateImageData.Size = New System.Drawing.Size(117, 23)
        Me.cmdGenerateImageData.TabIndex = 29
        Me.cmdGenerateImageData.Text = "Generate Image Data"
        Me.cmdGenerateImageData.UseVisualStyleBackColor = True
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.DimGray
        Me.lblHeading.Location = New System.Drawing.Point(12, 9)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Padding = New System.Windows.Forms.Padding(5)
        Me.lblHeading.Size = New System.Drawing.Size(979, 37)
        Me.lblHeading.TabIndex = 99
        Me.lblHeading.Text = "MathFlow SDK Equation Composer Application"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFooter
        '
        Me.lblFooter.AutoSize = True
        Me.lblFooter.Location = New System.Drawing.Point(711, 555)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Size = New System.Drawing.Size(284, 13)
        Me.lblFooter.TabIndex = 99
        Me.lblFooter.Text = "Copyright © 2009 SyvoNia, Inc.  All rights reserved."
        '
        'txtImagename
        '
        Me.txtImagename.Location = New System.Drawing.Point(147, 48)
        Me.txtImagename.Name = "txtImagename"
        Me.txtImagename.Size = New System.Drawing.Size(145, 20)
        Me.txtImagename.TabIndex = 22
        '
        'lblImagename
        '
        Me.lblImagename.AutoSize = True
        Me.lblImagename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImagename.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblImagename.Location = New System.Drawing.Point(10, 49)
        Me.lblImagename.Name = "lblImagename"
        Me.lblImagename.Size = New System.Drawing.Size(93, 16)
        Me.lblImagename.TabIndex = 99
        Me.lblImagename.Text = "Image name"
        '
        'cboImagetype
        '
        Me.cboImagetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImagetype.FormattingEnabled = True
        Me.cboImagetype.Items.AddRange(New Object() {"gif", "eps", "png"})
        Me.cboImagetype.Location = New System.Drawing.Point(147, 79)
        Me.cboImagetype.Name = "cboImagetype"
        Me.cboImagetype.Size = New System.Drawing.Size(145, 21)
        Me.cboImagetype.TabIndex = 23
        '
        'lblImagetype
        '
        Me.lblImagetype.AutoSize = True
        Me.lblImagetype.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImagetype.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblImagetype.Location = New System.Drawing.Point(10, 80)
        Me.lblImagetype.Name = "lblImagetype"
        Me.lblImagetype.Size = New System.Drawing.Size(85, 16)
        Me.lblImagetype.TabIndex = 99
        Me.lblImagetype.Text = "Image type"
        '
        'cboDPI
        '
        Me.cboDPI.FormattingEnabled = True
        Me.cboDPI.Items.AddRange(New Object() {"72", "96", "120"})
        Me.cboDPI.Location = New System.Drawing.Point(147, 113)
        Me.cboDPI.Name = "cboDPI"
        Me.cboDPI.Size = New System.Drawing.Size(145, 21)
        Me.cboDPI.TabIndex = 12
        '
        'lblPointsize
        '
        Me.lblPointsize.AutoSize = True
        Me.lblPointsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointsize.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblPointsize.Location = New System.Drawing.Point(10, 82)
        Me.lblPointsize.Name = "lblPointsize"
        Me.lblPointsize.Size = New System.Drawing.Size(75, 16)
        Me.lblPointsize.TabIndex = 99
        Me.lblPointsize.Text = "Point size"
        '
        'lblBackground
        '
        Me.lblBackground.AutoSize = True
        Me.lblBackground.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackground.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblBackground.Location = New System.Drawing.Point(10, 49)
        Me.lblBackground.Name = "lblBackground"
        Me.lblBackground.Size = New System.Drawing.Size(91, 16)
        Me.lblBackground.TabIndex = 99
        Me.lblBackground.Text = "Background"
        '
        'lblDPI
        '
        Me.lblDPI.AutoSize = True
        Me.lblDPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPI.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblDPI.Location = New System.Drawing.Point(10, 114)
        Me.lblDPI.Name = "lblDPI"
        Me.lblDPI.Size = New System.Drawing.Size(33, 16)
        Me.lblDPI.TabIndex = 99
        Me.lblDPI.Text = "DPI"
        '
        'cboForeground
        '
        Me.cboForeground.FormattingEnabled = True
        Me.cboForeground.Items.AddRange(New Object() {"black", "blue", "green", "purple", "red", "orange", "yellow", "white"})
        Me.cboForeground.Location = New System.Drawing.Point(147, 15)
        Me.cboForeground.Name = "cboForeground"
        Me.cboForeground.Size = New System.Drawing.Size(145, 21)
        Me.cboForeground.TabIndex = 9
        '
        'txtPointsize
        '
        Me.txtPointsize.Location = New System.Drawing.Point(147, 81)
        Me.txtPointsize.Name = "txtPointsize"
        Me.txtPointsize.Size = New System.Drawing.Size(145, 20)
        Me.txtPointsize.TabIndex = 11
        '
        'cboBackground
        '
        Me.cboBackground.FormattingEnabled = True
        Me.cboBackground.Items.AddRange(New Object() {"white", "transparent", "yellow", "orange", "red", "purple", "green", "blue", "black"})
        Me.cboBackground.Location = New System.Drawing.Point(147, 48)
        Me.cboBackground.Name = "cboBackground"
        Me.cboBackground.Size = New System.Drawing.Size(145, 21)
        Me.cboBackground.TabIndex = 10
        '
        'lblBasefont
        '
        Me.lblBasefont.AutoSize = True
        Me.lblBasefont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasefont.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblBasefont.Location = New System.Drawing.Point(10, 147)
        Me.lblBasefont.Name = "lblBasefont"
        Me.lblBasefont.Size = New System.Drawing.Size(73, 16)
        Me.lblBasefont.TabIndex = 99
        Me.lblBasefont.Text = "Base font"
        '
        'lblForeground
        '
        Me.lblForeground.AutoSize = True
        Me.lblForeground.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblForeground.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblForeground.Location = New System.Drawing.Point(10, 16)
        Me.lblForeground.Name = "lblForeground"
        Me.lblForeground.Size = New System.Drawing.Size(88, 16)
        Me.lblForeground.TabIndex = 99
        Me.lblForeground.Text = "Foreground"
        '
        'cboBasefont
        '
        Me.cboBasefont.FormattingEnabled = True
        Me.cboBasefont.Items.AddRange(New Object() {"Times New Roman", "Arial", "Courier New"})
        Me.cboBasefont.Location = New System.Drawing.Point(147, 146)
        Me.cboBasefont.Name = "cboBasefont"
        Me.cboBasefont.Size = New System.Drawing.Size(145, 21)
        Me.cboBasefont.TabIndex = 13
        '
        'rtxtMathML
        '
        Me.rtxtMathML.BackColor = System.Drawing.Color.White
        Me.rtxtMathML.Location = New System.Drawing.Point(14, 19)
        Me.rtxtMathML.Name = "rtxtMathML"
        Me.rtxtMathML.Size = New System.Drawing.Size(203, 193)
        Me.rtxtMathML.TabIndex = 1
        Me.rtxtMathML.Text = ""
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(290, 218)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(87, 23)
        Me.cmdClear.TabIndex = 30
        Me.cmdClear.Text = "Clear Image"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdGenerateImageFile
        '
        Me.cmdGenerateImageFile.Location = New System.Drawing.Point(18, 218)
        Me.cmdGenerateImageFile.Name = "cmdGenerateImageFile"
        Me.cmdGenerateImageFile.Size = New System.Drawing.Size(116, 23)
        Me.cmdGenerateImageFile.TabIndex = 28
        Me.cmdGenerateImageFile.Text = "Generate Image File"
        Me.cmdGenerateImageFile.UseVisualStyleBackColor = True
        '
        'pnlPreview
        '
        Me.pnlPreview.Controls.Add(Me.picPreview)
        Me.pnlPreview.ForeColor = System.Drawing.Color.SteelBlue
        Me.pnlPreview.Location = New System.Drawing.Point(18, 22)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(359, 172)
        Me.pnlPreview.TabIndex = 99
        '
        'picPreview
        '
        Me.picPreview.BackColor = System.Drawing.Color.WhiteSmoke
        Me.picPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picPreview.Location = New System.Drawing.Point(0, 0)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Padding = New System.Windows.Forms.Padding(2)
        Me.picPreview.Size = New System.Drawing.Size(216, 89)
        Me.picPreview.TabIndex = 99
        Me.picPreview.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtMathMLStatus)
        Me.Panel1.Controls.Add(Me.rtxtMathML)
        Me.Panel1.Controls.Add(Me.cmdLoadMathMLFile)
        Me.Panel1.Location = New System.Drawing.Point(12, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(238, 275)
        Me.Panel1.TabIndex = 0
        '
        'txtMathMLStatus
        '
        Me.txtMathMLStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMathMLStatus.Location = New System.Drawing.Point(-1, 254)
        Me.txtMathMLStatus.Name = "txtMathMLStatus"
        Me.txtMathMLStatus.ReadOnly = True
        Me.txtMathMLStatus.Size = New System.Drawing.Size(238, 20)
        Me.txtMathMLStatus.TabIndex = 99
        Me.txtMathMLStatus.TabStop = False
        '
        'cmdLoadMathMLFile
        '
        Me.cmdLoadMathMLFile.Location = New System.Drawing.Point(63, 221)
        Me.cmdLoadMathMLFile.Name = "cmdLoadMathMLFile"
        Me.cmdLoadMathMLFile.Size = New System.Drawing.Size(108, 23)
        Me.cmdLoadMathMLFile.TabIndex = 2
        Me.cmdLoadMathMLFile.Text = "Load MathML File"
        Me.cmdLoadMathMLFile.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkFontconfig)
        Me.Panel2.Controls.Add(Me.chkFontinfo)
        Me.Panel2.Controls.Add(Me.txtFontencodingsdir)
        Me.Panel2.Controls.Add(Me.chkFontencodingsdir)
        Me.Panel2.Controls.Add(Me.txtFontinfo)
        Me.Panel2.Controls.Add(Me.txtFontconfig)
        Me.Panel2.Controls.Add(Me.cboDPI)
        Me.Panel2.Controls.Add(Me.lblForeground)
        Me.Panel2.Controls.Add(Me.lblPointsize)
        Me.Panel2.Controls.Add(Me.cboBasefont)
        Me.Panel2.Controls.Add(Me.lblBackground)
        Me.Panel2.Controls.Add(Me.lblBasefont)
        Me.Panel2.Controls.Add(Me.lblDPI)
        Me.Panel2.Controls.Add(Me.cboBackground)
        Me.Panel2.Controls.Add(Me.cboForeground)
        Me.Panel2.Controls.Add(Me.txtPointsize)
        Me.Panel2.Location = New System.Drawing.Point(270, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(307, 275)
        Me.Panel2.TabIndex = 8
        '
        'chkFontconfig
        '
        Me.chkFontconfig.AutoSize = True
        Me.chkFontconfig.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkFontconfig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkFontconfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFontconfig.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkFontconfig.Location = New System.Drawing.Point(10, 179)
        Me.chkFontconfig.Name = "chkFontconfig"
        Me.chkFontconfig.Size = New System.Drawing.Size(103, 20)
        Me.chkFontconfig.TabIndex = 14
        Me.chkFontconfig.Text = "Font config"
        Me.chkFontconfig.UseVisualStyleBackColor = False
        '
        'chkFontinfo
        '
        Me.chkFontinfo.AutoSize = True
        Me.chkFontinfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkFontinfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkFontinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFontinfo.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkFontinfo.Location = New System.Drawing.Point(10, 211)
        Me.chkFontinfo.Name = "chkFontinfo"
        Me.chkFontinfo.Size = New System.Drawing.Size(86, 20)
        Me.chkFontinfo.TabIndex = 16
        Me.chkFontinfo.Text = "Font info"
        Me.chkFontinfo.UseVisualStyleBackColor = False
        '
        'txtFontencodingsdir
        '
        Me.txtFontencodingsdir.Location = New System.Drawing.Point(147, 243)
        Me.txtFontencodingsdir.Name = "txtFontencodingsdir"
        Me.txtFontencodingsdir.Size = New System.Drawing.Size(145, 20)
        Me.txtFontencodingsdir.TabIndex = 19
        '
        'chkFontencodingsdir
        '
        Me.chkFontencodingsdir.AutoSize = True
        Me.chkFontencodingsdir.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkFontencodingsdir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkFontencodingsdir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFontencodingsdir.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkFontencodingsdir.Location = New System.Drawing.Point(10, 243)
        Me.chkFontencodingsdir.Name = "chkFontencodingsdir"
        Me.chkFontencodingsdir.Size = New System.Drawing.Size(133, 20)
        Me.chkFontencodingsdir.TabIndex = 18
        Me.chkFontencodingsdir.Text = "Font encodings"
        Me.chkFontencodingsdir.UseVisualStyleBackColor = False
        '
        'txtFontinfo
        '
        Me.txtFontinfo.Location = New System.Drawing.Point(147, 211)
        Me.txtFontinfo.Name = "txtFontinfo"
        Me.txtFontinfo.Size = New System.Drawing.Size(145, 20)
        Me.txtFontinfo.TabIndex = 17
        '
        'txtFontconfig
        '
        Me.txtFontconfig.Location = New System.Drawing.Point(147, 179)
        Me.txtFontconfig.Name = "txtFontconfig"
        Me.txtFontconfig.Size = New System.Drawing.Size(145, 20)
        Me.txtFontconfig.TabIndex = 15
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblVerbosity)
        Me.Panel3.Controls.Add(Me.cboVerbosity)
        Me.Panel3.Controls.Add(Me.chkLogfile)
        Me.Panel3.Controls.Add(Me.txtLogfile)
        Me.Panel3.Controls.Add(Me.txtImagefolder)
        Me.Panel3.Controls.Add(Me.lblImagefolder)
        Me.Panel3.Controls.Add(Me.txtImagename)
        Me.Panel3.Controls.Add(Me.lblImagename)
        Me.Panel3.Controls.Add(Me.lblImagetype)
        Me.Panel3.Controls.Add(Me.cboImagetype)
        Me.Panel3.Location = New System.Drawing.Point(272, 366)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(306, 176)
        Me.Panel3.TabIndex = 20
        '
        'lblVerbosity
        '
        Me.lblVerbosity.AutoSize = True
        Me.lblVerbosity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerbosity.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblVerbosity.Location = New System.Drawing.Point(10, 143)
        Me.lblVerbosity.Name = "lblVerbosity"
        Me.lblVerbosity.Size = New System.Drawing.Size(74, 16)
        Me.lblVerbosity.TabIndex = 99
        Me.lblVerbosity.Text = "Verbosity"
        '
        'cboVerbosity
        '
        Me.cboVerbosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerbosity.FormattingEnabled = True
        Me.cboVerbosity.Items.AddRange(New Object() {"mute", "normal", "debug"})
        Me.cboVerbosity.Location = New System.Drawing.Point(147, 142)
        Me.cboVerbosity.Name = "cboVerbosity"
        Me.cboVerbosity.Size = New System.Drawing.Size(145, 21)
        Me.cboVerbosity.TabIndex = 26
        '
        'chkLogfile
        '
        Me.chkLogfile.AutoSize = True
        Me.chkLogfile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkLogfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkLogfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLogfile.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkLogfile.Location = New System.Drawing.Point(10, 111)
        Me.chkLogfile.Name = "chkLogfile"
        Me.chkLogfile.Size = New System.Drawing.Size(78, 20)
        Me.chkLogfile.TabIndex = 24
        Me.chkLogfile.Text = "Log file"
        Me.chkLogfile.UseVisualStyleBackColor = False
        '
        'txtLogfile
        '
        Me.txtLogfile.Location = New System.Drawing.Point(147, 111)
        Me.txtLogfile.Name = "txtLogfile"
        Me.txtLogfile.Size = New System.Drawing.Size(145, 20)
        Me.txtLogfile.TabIndex = 25
        '
        'txtImagefolder
        '
        Me.txtImagefolder.Location = New System.Drawing.Point(147, 17)
        Me.txtImagefolder.Name = "txtImagefolder"
        Me.txtImagefolder.Size = New System.Drawing.Size(145, 20)
        Me.txtImagefolder.TabIndex = 21
        '
        'lblImagefolder
        '
        Me.lblImagefolder.AutoSize = True
        Me.lblImagefolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImagefolder.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblImagefolder.Location = New System.Drawing.Point(10, 18)
        Me.lblImagefolder.Name = "lblImagefolder"
        Me.lblImagefolder.Size = New System.Drawing.Size(95, 16)
        Me.lblImagefolder.TabIndex = 99
        Me.lblImagefolder.Text = "Image folder"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmdGenerateImageData)
        Me.Panel5.Controls.Add(Me.txtStatus)
        Me.Panel5.Controls.Add(Me.cmdClear)
        Me.Panel5.Controls.Add(Me.cmdGenerateImageFile)
        Me.Panel5.Controls.Add(Me.pnlPreview)
        Me.Panel5.Location = New System.Drawing.Point(598, 66)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(393, 275)
        Me.Panel5.TabIndex = 27
        '
        'txtStatus
        '
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStatus.Location = New System.Drawing.Point(-1, 254)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(393, 20)
        Me.txtStatus.TabIndex = 99
        Me.txtStatus.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox1.Location = New System.Drawing.Point(27, 60)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(66, 22)
        Me.TextBox1.TabIndex = 99
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "  MathML"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox2.Location = New System.Drawing.Point(281, 60)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(138, 20)
        Me.TextBox2.TabIndex = 99
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "  Image Parameters"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox3.Location = New System.Drawing.Point(286, 360)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(140, 20)
        Me.TextBox3.TabIndex = 99
        Me.TextBox3.TabStop = False
        Me.TextBox3.Text = "  Output Parameters"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox5.Location = New System.Drawing.Point(610, 58)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(56, 20)
        Me.TextBox5.TabIndex = 99
        Me.TextBox5.TabStop = False
        Me.TextBox5.Text = "  Image"
        '
        'TextBox6
        '
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Location = New System.Drawing.Point(26, 58)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(68, 20)
        Me.TextBox6.TabIndex = 99
        Me.TextBox6.TabStop = False
        '
        'TextBox7
        '
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox7.Location = New System.Drawing.Point(280, 58)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(140, 20)
        Me.TextBox7.TabIndex = 99
        Me.TextBox7.TabStop = False
        '
        'TextBox8
        '
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.Location = New System.Drawing.Point(609, 57)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(58, 20)
        Me.TextBox8.TabIndex = 99
        Me.TextBox8.TabStop = False
        '
        'TextBox9
        '
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox9.Location = New System.Drawing.Point(285, 358)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(142, 20)
        Me.TextBox9.TabIndex = 99
        Me.TextBox9.TabStop = False
        '
        'cmdReadOptions
        '
        Me.cmdReadOptions.Location = New System.Drawing.Point(13, 53)
        Me.cmdReadOptions.Name = "cmdReadOptions"
        Me.cmdReadOptions.Size = New System.Drawing.Size(87, 23)
        Me.cmdReadOptions.TabIndex = 6
        Me.cmdReadOptions.Text = "Read Options"
        Me.cmdReadOptions.UseVisualStyleBackColor = True
        '
        'cmdSaveOptions
        '
        Me.cmdSaveOptions.Location = New System.Drawing.Point(124, 54)
        Me.cmdSaveOptions.Name = "cmdSaveOptions"
        Me.cmdSaveOptions.Size = New System.Drawing.Size(87, 23)
        Me.cmdSaveOptions.TabIndex = 7
        Me.cmdSaveOptions.Text = "Save Options"
        Me.cmdSaveOptions.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox11.Location = New System.Drawing.Point(31, 358)
        Me.TextBox11.Multiline = True
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(96, 20)
        Me.TextBox11.TabIndex = 99
        Me.TextBox11.TabStop = False
        Me.TextBox11.Text = "  License File"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.txtLicense)
        Me.Panel6.Location = New System.Drawing.Point(10, 365)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(240, 60)
        Me.Panel6.TabIndex = 3
        '
        'txtLicense
        '
        Me.txtLicense.Location = New System.Drawing.Point(16, 20)
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.Size = New System.Drawing.Size(199, 20)
        Me.txtLicense.TabIndex = 4
        '
        'TextBox14
        '
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox14.Location = New System.Drawing.Point(30, 357)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(98, 20)
        Me.TextBox14.TabIndex = 99
        Me.TextBox14.TabStop = False
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox16.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox16.Location = New System.Drawing.Point(30, 441)
        Me.TextBox16.Multiline = True
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(96, 21)
        Me.TextBox16.TabIndex = 99
        Me.TextBox16.TabStop = False
        Me.TextBox16.Text = "  Options File"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.txtOptionsfile)
        Me.Panel7.Controls.Add(Me.cmdReadOptions)
        Me.Panel7.Controls.Add(Me.cmdSaveOptions)
        Me.Panel7.Location = New System.Drawing.Point(13, 448)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(237, 94)
        Me.Panel7.TabIndex = 5
        '
        'txtOptionsfile
        '
        Me.txtOptionsfile.Location = New System.Drawing.Point(13, 17)
        Me.txtOptionsfile.Name = "txtOptionsfile"
        Me.txtOptionsfile.Size = New System.Drawing.Size(199, 20)
        Me.txtOptionsfile.TabIndex = 5
        '
        'TextBox34
        '
        Me.TextBox34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox34.Location = New System.Drawing.Point(29, 439)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(98, 20)
        Me.TextBox34.TabIndex = 99
        Me.TextBox34.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox4.Location = New System.Drawing.Point(616, 360)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(102, 21)
        Me.TextBox4.TabIndex = 99
        Me.TextBox4.TabStop = False
        Me.TextBox4.Text = "  Accessibility"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmdClearSpeechString)
        Me.Panel4.Controls.Add(Me.rtxtSpeechString)
        Me.Panel4.Controls.Add(Me.cmdGenerateSpeechString)
        Me.Panel4.Location = New System.Drawing.Point(599, 367)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(392, 175)
        Me.Panel4.TabIndex = 31
        '
        'cmdClearSpeechString
        '
        Me.cmdClearSpeechString.Location = New System.Drawing.Point(256, 135)
        Me.cmdClearSpeechString.Name = "cmdClearSpeechString"
        Me.cmdClearSpeechString.Size = New System.Drawing.Size(120, 23)
        Me.cmdClearSpeechString.TabIndex = 33
        Me.cmdClearSpeechString.Text = "Clear Speech String"
        Me.cmdClearSpeechString.UseVisualStyleBackColor = True
        '
        'rtxtSpeechString
        '
        Me.rtxtSpeechString.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtxtSpeechString.Location = New System.Drawing.Point(17, 19)
        Me.rtxtSpeechString.Name = "rtxtSpeechString"
        Me.rtxtSpeechString.ReadOnly = True
        Me.rtxtSpeechString.Size = New System.Drawing.Size(359, 99)
        Me.rtxtSpeechString.TabIndex = 99
        Me.rtxtSpeechString.TabStop = False
        Me.rtxtSpeechString.Text = ""
        '
        'cmdGenerateSpeechString
        '
        Me.cmdGenerateSpeechString.Location = New System.Drawing.Point(17, 134)
        Me.cmdGenerateSpeechString.Name = "cmdGenerateSpeechString"
        Me.cmdGenerateSpeechString.Size = New System.Drawing.Size(144, 23)
        Me.cmdGenerateSpeechString.TabIndex = 32
        Me.cmdGenerateSpeechString.Text = "Generate Speech String"
        Me.cmdGenerateSpeechString.UseVisualStyleBackColor = True
        '
        'TextBox12
        '
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox12.Location = New System.Drawing.Point(615, 358)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(104, 20)
        Me.TextBox12.TabIndex = 99
        Me.TextBox12.TabStop = False
        '
        'frmEquationComposerApplication
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1006, 577)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblFooter)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox34)
        Me.Name = "frmEquationComposerApplication"
        Me.Text = "MathFlow SDK Equation Composer Application"
        Me.pnlPreview.ResumeLayout(False)
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtxtMathML As System.Windows.Forms.RichTextBox
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents lblFooter As System.Windows.Forms.Label
    Friend WithEvents lblImagetype As System.Windows.Forms.Label
    Friend WithEvents cboImagetype As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
    Friend WithEvents lblImagename As System.Windows.Forms.Label
    Friend WithEvents txtImagename As System.Windows.Forms.TextBox
    Friend WithEvents lblBackground As System.Windows.Forms.Label
    Friend WithEvents cboForeground As System.Windows.Forms.ComboBox
    Friend WithEvents cboBackground As System.Windows.Forms.ComboBox
    Friend WithEvents lblForeground As System.Windows.Forms.Label
    Friend WithEvents cboBasefont As System.Windows.Forms.ComboBox
    Friend WithEvents lblBasefont As System.Windows.Forms.Label
    Friend WithEvents txtPointsize As System.Windows.Forms.TextBox
    Friend WithEvents lblDPI As System.Windows.Forms.Label
    Friend WithEvents lblPointsize As System.Windows.Forms.Label
    Friend WithEvents cboDPI As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGenerateImageFile As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblImagefolder As System.Windows.Forms.Label
    Friend WithEvents txtImagefolder As System.Windows.Forms.TextBox
    Friend WithEvents cmdReadOptions As System.Windows.Forms.Button
    Friend WithEvents cmdSaveOptions As System.Windows.Forms.Button
    Friend WithEvents cmdLoadMathMLFile As System.Windows.Forms.Button
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtLicense As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents txtFontencodingsdir As System.Windows.Forms.TextBox
    Friend WithEvents txtFontinfo As System.Windows.Forms.TextBox
    Friend WithEvents txtFontconfig As System.Windows.Forms.TextBox
    Friend WithEvents txtLogfile As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtOptionsfile As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtMathMLStatus As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chkLogfile As System.Windows.Forms.CheckBox
    Friend WithEvents chkFontconfig As System.Windows.Forms.CheckBox
    Friend WithEvents chkFontinfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkFontencodingsdir As System.Windows.Forms.CheckBox
    Friend WithEvents lblVerbosity As System.Windows.Forms.Label
    Friend WithEvents cboVerbosity As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGenerateImageData As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents rtxtSpeechString As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdGenerateSpeechString As System.Windows.Forms.Button
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents cmdClearSpeechString As System.Windows.Forms.Button

End Class
