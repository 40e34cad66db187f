''' <summary>
''' A Windows Forms front end that drives a late-bound COM equation composer object held in ec. The
''' form's controls hold an editable copy of that object's settings: setOptions pushes them in, and
''' getOptions pulls them back out. Rendering to a file, rendering to memory and saving options each
''' call setOptions first, so the object matches the form at that moment; the speech-string button
''' does not, and reads whatever was pushed last. Object errors arrive as exceptions, whose text is
''' read with GetLastMessage and then cleared with ClearLastMessage, while fatal input problems come
''' from setOptions as ArgumentException carrying their own text. The preview is a picture box
''' inside a scrolling panel, and the user can drag it to pan.
''' </summary>
Public Class frmEquationComposerApplication
    'Equation Composer object
    Dim ec

    'Drag-to-pan 
    Dim panStart

    'Warning about eps variable
    Dim epsMessageShown = False

    ' Arguments passed in on startup
    Dim arg = ""

    ' Set up the initial values of the controls on the form
    Public Sub New()
        InitializeComponent()

        Try
            ' CreateObject binds by ProgID at run time, so a missing registration fails here, and
            ' every later call on ec is resolved only when it runs.
            ec = CreateObject("MathFlowSDK.EquationComposer")
        Catch ex As Exception
            MsgBox("The application could not create an Equation Composer object." & Environment.NewLine & "Make sure the EquationComposer.dll has been registered using regsvr32")
            ' Without the object the form can do nothing, so the process ends right after the
            ' message with exit code -1.
            Environment.Exit(-1)
        End Try

        ' A sample equation, e raised to pi times i, plus 1 equals 0, so the first Generate click
        ' has valid MathML to render.
        Dim initialMathML = _
        "<math>" & Environment.NewLine & _
        "  <msup>" & Environment.NewLine & _
        "    <mi>e</mi>" & Environment.NewLine & _
        "    <mrow>" & Environment.NewLine & _
        "      <mi>&pi;</mi>" & Environment.NewLine & _
        "      <mo>&InvisibleTimes;</mo>" & Environment.NewLine & _
        "      <mi>&ImaginaryI;</mi>" & Environment.NewLine & _
        "    </mrow>" & Environment.NewLine & _
        "  </msup>" & Environment.NewLine & _
        "  <mo>+</mo>" & Environment.NewLine & _
        "  <mn>1</mn>" & Environment.NewLine & _
        "  <mo>=</mo>" & Environment.NewLine & _
        "  <mn>0</mn>" & Environment.NewLine & _
        "</math>"

        ' MathML
        rtxtMathML.Text = initialMathML

        ' Set default license
        txtLicense.Text = System.Environment.CurrentDirectory & "\alviren.lic"

        ' Set default values for control combo box's
        cboForeground.SelectedItem = "black"
        cboBackground.SelectedItem = "white"
        ' These strings are parsed again in setOptions, the point size with CDbl and the DPI with
        ' CInt, so they must stay numeric.
        txtPointsize.Text = "24"
        cboDPI.SelectedItem = "96"
        cboBasefont.SelectedItem = "Times New Roman"

        ' Fonts folders are disabled in most cases
        txtFontconfig.Text = ""
        ' setOptions sends a text box's value only while its checkbox is checked, and otherwise
        ' sends an empty string to clear that setting.
        txtFontconfig.Enabled = False

        txtFontinfo.Text = ""
        txtFontinfo.Enabled = False

        txtFontencodingsdir.Text = ""
        txtFontencodingsdir.Enabled = False

        ' Set default file name, folder, and image type
        txtImagefolder.Text = Environment.CurrentDirectory
        txtImagename.Text = "img"
        ' Even if this assignment raises SelectedValueChanged, gif is not eps, so the one-time EPS
        ' warning stays unshown.
        cboImagetype.SelectedItem = "gif"

        ' Log file disabled by default
        txtLogfile.Text = ""
        txtLogfile.Enabled = False

        ' Verbosity defaults to "normal"
        cboVerbosity.SelectedItem = "normal"

        ' Set options filename if options file is present
        Dim defaultOptionsfile = System.Environment.CurrentDirectory & "\options.xml"
        ' The options path is only prefilled when the file exists; the file itself is read only by
        ' the Read Options button.
        If System.IO.File.Exists(defaultOptionsfile) Then
            txtOptionsfile.Text = defaultOptionsfile
        Else
            txtOptionsfile.Text = ""
        End If

        ' Push the values of the UI into the internal MathFlow object
        Try
            ' Every failure is swallowed so the form still opens, including the ArgumentException
            ' for a missing license; the same problems come back on the first generate or save.
            ' Because verbosity is normal here, messages collected for non-fatal options can still
            ' pop up before the form appears.
            setOptions()
        Catch ex As Exception
            ' Trap exceptions so that they don't stop execution
        End Try

        ' Pick up arguments on the command line
        If My.Application.CommandLineArgs.Count > 0 Then
            ' Only the first command-line argument is kept.
            arg = My.Application.CommandLineArgs.Item(0)
        End If
    End Sub

    Private Sub frmEquationComposerApplication_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Scroll bars on the image preview box
        pnlPreview.AutoScroll = True
        ' AutoSize lets the picture box grow to fit the image, and the AutoScroll panel then shows
        ' scroll bars, which the drag-to-pan handlers check before moving anything.
        picPreview.SizeMode = PictureBoxSizeMode.AutoSize
    End Sub

    ' Generate the image file and show it in the preview box; True once the file is written
    Private Function generateImage() As Boolean
        Try
            ' Options are pushed before every render so the image matches the current form. An
            ' ArgumentException from setOptions carries its own text, while any other failure is
            ' described by the object's last message.
            setOptions()
        Catch ex As ArgumentException
            MsgBox("Problem setting options: " & Environment.NewLine & ex.Message)
            Return False
        Catch ex As Exception
            MsgBox("Problem setting options: " + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
            Return False
        End Try

        Try
            ' Writes the file to disk, using the folder, name and type passed in by setOptions.
            ec.GenerateImageFile()
        Catch ex As Exception
            MsgBox("Equation image could not be generated:" + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
            Return False
        End Try

        Try
            ' EPS output is written but never previewed; the picture box is hidden instead.
            If cboImagetype.SelectedItem = "eps" Then
                picPreview.Hide()
            Else
                ' The size is first taken from the object; because Load set SizeMode to AutoSize,
                ' the box is then resized to fit the loaded image.
                picPreview.Width = ec.GetWidth()
                picPreview.Height = ec.GetHeight()
                Dim imageName = ec.GetImageName()
                Dim imageFolder = ec.GetImageFolder()
                ' The path is rebuilt from the object's name and folder. A name that contains a
                ' slash is used as it stands; otherwise a non-empty folder is put in front with a
                ' forward slash. Folder C:\out, name img and type png load C:\out/img.png, while
                ' name out/img loads out/img.png.
                If imageName.ToString().Contains("/") Then
                    picPreview.Load(imageName + "." + cboImagetype.SelectedItem)
                ElseIf imageFolder <> "" Then
                    picPreview.Load(imageFolder + "/" + imageName + "." + cboImagetype.SelectedItem)
                Else
                    picPreview.Load(imageName + "." + cboImagetype.SelectedItem)
                End If
                ' No border marks a preview loaded from a file, as opposed to the 3D border used
                ' for in-memory data.
                picPreview.BorderStyle = BorderStyle.None
                picPreview.Show()
            End If
        Catch ex As Exception
            MsgBox("Could not display generated image:" + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
            ' Returns True because the file was already written; only the preview failed, so the
            ' caller still reports the image as saved.
            Return True
        End Try

        ' Messages left over after a successful render are shown unless verbosity is mute.
        If ec.GetLastMessage() <> "" And cboVerbosity.SelectedItem <> "mute" Then
            MsgBox(ec.GetLastMessage())
            ec.ClearLastMessage()
        End If
        Return True
    End Function

    ' Pass the values of the controls on to the Equation Composer object
    Private Sub setOptions()
        ' Each option is set inside its own Try, so one bad value does not stop the rest. A
        ' non-fatal failure appends the object's last message to messages after a dashed separator
        ' line, then clears it so the same message is not collected twice.
        Dim separator As String
        Dim lastMessage = ""
        Dim messages As String = ""
        separator = "--------------------" & Environment.NewLine

        Try
            ' Verbosity is set first, so it is already in force on the object when the other
            ' setters run.
            ec.SetVerbosity(cboVerbosity.SelectedItem)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        ' An unchecked box sends an empty string, which clears any log file set earlier; failures
        ' in that branch are dropped without a message.
        If chkLogfile.Checked Then
            Try
                ec.SetLogFile(txtLogfile.Text)
            Catch ex As Exception
                lastMessage = ec.GetLastMessage()
                If lastMessage <> "" Then
                    messages = messages + separator + lastMessage + Environment.NewLine
                End If
                ec.ClearLastMessage()
            End Try
        Else
            Try
                ec.SetLogFile("")
            Catch ex As Exception
                ec.ClearLastMessage()
            End Try
        End If

        ' A missing license is fatal: the exception leaves setOptions before any later option is
        ' set, and messages gathered so far are not included in it.
        If txtLicense.Text = "" Then
            Throw New ArgumentException("A license is required.  Processing cannot continue without one.")
        End If

        Try
            ec.SetLicense(txtLicense.Text)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
            ' A rejected license is also fatal; this exception carries everything collected so
            ' far, including the license message itself.
            Throw New ArgumentException(messages)
        End Try

        ' Empty MathML is fatal, so colors, sizes, fonts and image settings keep whatever values
        ' the object already had.
        If rtxtMathML.Text = "" Then
            Throw New ArgumentException("MathML is required.  Processing cannot continue without it.")
        End If

        Try
            ec.SetMathML(rtxtMathML.Text)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
            ' The thrown text joins the fixed explanation with all messages collected up to this
            ' point.
            Throw New ArgumentException("There was a problem with the MathML.  Processing cannot continue until it is resolved:" & messages)
        End Try

        Try
            ' Colors are passed as typed text, so both names from the list and #RRGGBB strings
            ' from the color labels reach the object unchanged.
            ec.SetForeground(cboForeground.Text)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        Try
            ec.SetBackground(cboBackground.Text)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        Try
            ' CDbl throws InvalidCastException on text that is not a number, such as abc or an
            ' empty box. That case gets its own note and sends 0.0, which the note tells the user
            ' means the default; errors raised by the object itself go to the general handler
            ' below.
            ec.SetPointSize(CDbl(txtPointsize.Text))
        Catch ex As InvalidCastException
            messages = messages & separator & "pointsize should be a double. Will use default value." & Environment.NewLine
            Try
                ec.SetPointSize(0.0)
            Catch ex2 As Exception
                lastMessage = ec.GetLastMessage()
                If lastMessage <> "" Then
                    messages = messages + separator + lastMessage + Environment.NewLine
                End If
                ec.ClearLastMessage()
            End Try
            ' Cleared again after the fallback call, so nothing from the rejected value remains as
            ' the last message.
            ec.ClearLastMessage()
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        Try
            ' Same pattern as point size: non-numeric text sends 0 instead. CInt rounds a value
            ' such as 96.6 to 97 rather than failing.
            ec.SetDPI(CInt(cboDPI.Text))
        Catch ex As InvalidCastException
            messages = messages & separator & "dpi should be an integer. Will use default value." & Environment.NewLine
            Try
                ec.SetDPI(0)
            Catch ex2 As Exception
                lastMessage = ec.GetLastMessage()
                If lastMessage <> "" Then
                    messages = messages + separator + lastMessage + Environment.NewLine
                End If
                ec.ClearLastMessage()
            End Try
            ec.ClearLastMessage()
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        Try
            ec.SetBaseFont(cboBasefont.Text)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        ' The three font settings follow the log-file pattern: a checked box sends its text, and
        ' an unchecked one clears the setting with an empty string and ignores any failure.
        If chkFontconfig.Checked Then
            Try
                ec.SetFontConfig(txtFontconfig.Text)
            Catch ex As Exception
                lastMessage = ec.GetLastMessage()
                If lastMessage <> "" Then
                    messages = messages + separator + lastMessage + Environment.NewLine
                End If
                ec.ClearLastMessage()
            End Try
        Else
            Try
                ec.SetFontConfig("")
            Catch ex As Exception
                ec.ClearLastMessage()
            End Try
        End If

        If chkFontinfo.Checked Then
            Try
                ec.SetFontInfo(txtFontinfo.Text)
            Catch ex As Exception
                lastMessage = ec.GetLastMessage()
                If lastMessage <> "" Then
                    messages = messages + separator + lastMessage + Environment.NewLine
                End If
                ec.ClearLastMessage()
            End Try
        Else
            Try
                ec.SetFontInfo("")
            Catch ex As Exception
                ec.ClearLastMessage()
            End Try
        End If

        If chkFontencodingsdir.Checked Then
            Try
                ec.SetFontEncodingsDir(txtFontencodingsdir.Text)
            Catch ex As Exception
                lastMessage = ec.GetLastMessage()
                If lastMessage <> "" Then
                    messages = messages + separator + lastMessage + Environment.NewLine
                End If
                ec.ClearLastMessage()
            End Try
        Else
            Try
                ec.SetFontEncodingsDir("")
            Catch ex As Exception
                ec.ClearLastMessage()
            End Try
        End If

        Try
            ' Folder and name are passed separately; generateImage and the Generate Image File
            ' handler rebuild the full path from them later.
            ec.SetImageFolder(txtImagefolder.Text)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        Try
            ec.SetImageName(txtImagename.Text)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        Try
            ' The image type set here also serves as the file extension when generateImage loads
            ' the preview.
            ec.SetImageType(cboImagetype.SelectedItem)
        Catch ex As Exception
            lastMessage = ec.GetLastMessage()
            If lastMessage <> "" Then
                messages = messages + separator + lastMessage + Environment.NewLine
            End If
            ec.ClearLastMessage()
        End Try

        ' Collected messages are shown once, all together; mute hides them, but the fatal errors
        ' thrown above are still shown by the caller.
        If messages <> "" And cboVerbosity.SelectedItem <> "mute" Then
            MsgBox("Messages were generated setting equation composer parameters:" & Environment.NewLine & messages)
        End If
    End Sub

    ' Fill the controls with the values of the Equation Composer object
    Private Sub getOptions()
        ' All the getters share one Try, so if one fails, the fields after it keep their old
        ' values. Each checkbox is checked exactly when the object returned a non-empty value, and
        ' the resulting CheckedChanged enables or disables the matching text box.
        Try
            txtLicense.Text = ec.GetLicense()
            rtxtMathML.Text = ec.GetMathML()
            cboForeground.Text = ec.GetForeground()
            cboBackground.Text = ec.GetBackground()
            txtPointsize.Text = ec.GetPointSize()
            cboDPI.Text = ec.GetDPI()
            cboBasefont.Text = ec.GetBaseFont()
            txtFontconfig.Text = ec.GetFontConfig()
            chkFontconfig.Checked = txtFontconfig.Text <> ""
            txtFontinfo.Text = ec.GetFontInfo()
            chkFontinfo.Checked = txtFontinfo.Text <> ""
            txtFontencodingsdir.Text = ec.GetFontEncodingsDir()
            chkFontencodingsdir.Checked = txtFontencodingsdir.Text <> ""
            txtImagefolder.Text = ec.GetImageFolder()
            txtImagename.Text = ec.GetImageName()
            cboImagetype.SelectedItem = ec.GetImageType()
            txtLogfile.Text = ec.GetLogFile()
            chkLogfile.Checked = txtLogfile.Text <> ""
            cboVerbosity.SelectedItem = ec.GetVerbosity()
        Catch ex As Exception
            MsgBox("Problem getting equation composer parameters:" + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
        End Try
    End Sub

    ' Show the values of the Equation Composer object in a message box
    Private Sub displayOptions()
        Dim options As String = ""
        ' Builds a single text block from the values the object holds; if any getter fails, an
        ' error is shown instead and no options are displayed.
        Try
            options = options + "License: " + ec.GetLicense() + Environment.NewLine
            options = options + "MathML: " + ec.GetMathML() + Environment.NewLine
            options = options + "Foreground: " + ec.GetForeground() + Environment.NewLine
            options = options + "Background: " + ec.GetBackground() + Environment.NewLine
            ' CStr makes + join text here instead of attempting numeric addition on the point size
            ' and DPI.
            options = options + "PointSize: " + CStr(ec.GetPointSize()) + Environment.NewLine
            options = options + "DPI: " + CStr(ec.GetDPI()) + Environment.NewLine
            options = options + "BaseFont: " + ec.GetBaseFont() + Environment.NewLine
            options = options + "FontConfig: " + ec.GetFontConfig() + Environment.NewLine
            options = options + "FontInfo: " + ec.GetFontInfo() + Environment.NewLine
            options = options + "FontEncodingsDir: " + ec.GetFontEncodingsDir() + Environment.NewLine
            options = options + "ImageFolder: " + ec.GetImageFolder() + Environment.NewLine
            options = options + "ImageName: " + ec.GetImageName() + Environment.NewLine
            options = options + "ImageType: " + ec.GetImageType() + Environment.NewLine
            options = options + "LogFile: " + ec.GetLogFile() + Environment.NewLine
            options = options + "Verbosity: " + ec.GetVerbosity() + Environment.NewLine
        Catch ex As Exception
            MsgBox("Problem getting equation composer parameters:" + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
            Exit Sub
        End Try
        MsgBox(options)
    End Sub

    Private Sub cmdGenerateImageFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerateImageFile.Click
        ' Cursor.Current gives a wait cursor only while this handler is busy.
        Cursor.Current = Cursors.WaitCursor
        Dim saved = generateImage()
        Cursor.Current = Cursors.Arrow
        ' A failed render clears the status line so it does not go on reporting an earlier save.
        If Not saved Then
            txtStatus.Text = ""
            Exit Sub
        End If

        Dim imageName = ec.GetImageName()
        Dim imageFolder = ec.GetImageFolder()
        ' Uses the same path rules as generateImage: a name with a slash, or an empty folder, is
        ' reported as name plus extension, and anything else as folder/name.extension. The two
        ' places must change together.
        If imageName.ToString().Contains("/") Or imageFolder = "" Then
            txtStatus.Text = "Image saved to " + imageName + "." + cboImagetype.SelectedItem
        Else
            txtStatus.Text = "Image saved to " + imageFolder + "/" + imageName + "." + cboImagetype.SelectedItem
        End If
    End Sub

    Private Sub cmdGenerateImageData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerateImageData.Click
        Dim imageData() As Byte
        Dim imageStream As System.IO.MemoryStream

        Try
            ' Same option handling as generateImage.
            setOptions()
        Catch ex As ArgumentException
            MsgBox("Problem setting options: " & Environment.NewLine & ex.Message)
            Exit Sub
        Catch ex As Exception
            MsgBox("Problem setting options: " + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
            Exit Sub
        End Try

        Try
            ' Renders to a byte array in memory without writing a file, and Image.FromStream
            ' decodes the bytes.
            imageData = ec.GenerateImageData()
            imageStream = New System.IO.MemoryStream(imageData)

            picPreview.Image = Image.FromStream(imageStream)
            ' The 3D border marks an in-memory preview; the box size follows the image through
            ' SizeMode AutoSize.
            picPreview.BorderStyle = BorderStyle.Fixed3D
            picPreview.Show()
        Catch ex As Exception
            MsgBox("Problem getting equation image data:" + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
            Exit Sub
        End Try

        ' Cleared because no file was saved.
        txtStatus.Text = ""
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Only hides the preview; the image and the object's settings are left as they are.
        picPreview.Hide()
        txtStatus.Text = ""
    End Sub

    Private Sub cmdGenerateSpeechString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerateSpeechString.Click
        Try
            ' setOptions is not called first, so the string reflects the MathML last pushed by
            ' another button, which may differ from the text now in the editor.
            rtxtSpeechString.Text = ec.GenerateSpeechString()
        Catch ex As Exception
            MsgBox("Problem generating speech string:" + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
        End Try
    End Sub

    Private Sub cmdClearSpeechString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearSpeechString.Click
        rtxtSpeechString.Text = ""
    End Sub

    Private Sub cboImagetype_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboImagetype.SelectedValueChanged
        ' epsMessageShown limits the warning to once per run of the form.
        If cboImagetype.Text = "eps" And Not epsMessageShown Then
            MsgBox("The application cannot create a preview of this EPS file, but it will save it")
            epsMessageShown = True
        End If
    End Sub

    Private Sub picPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPreview.MouseDown
        ' Panning starts only when the panel shows a scroll bar; otherwise the whole image fits.
        ' The start point is stored in picture-box coordinates.
        If pnlPreview.HorizontalScroll.Visible Or pnlPreview.VerticalScroll.Visible Then
            picPreview.Cursor = Cursors.NoMove2D
            panStart = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub picPreview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPreview.MouseUp
        picPreview.Cursor = Cursors.Default
    End Sub

    Private Sub picPreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPreview.MouseMove
        If (pnlPreview.HorizontalScroll.Visible Or pnlPreview.VerticalScroll.Visible) AndAlso e.Button = MouseButtons.Left Then
            ' AutoScrollPosition reads back as negative offsets but is set with positive ones, so
            ' subtracting it adds the current offset to the drag distance. Scrolled 50 px right,
            ' it reads -50; dragging from X 100 to X 90 gives 10 - (-50) = 60. The picture moves
            ' along with the scroll, so the start point stays valid without being updated.
            Dim deltaX As Integer = panStart.X - e.X
            Dim deltaY As Integer = panStart.Y - e.Y
            pnlPreview.AutoScrollPosition = New Point(deltaX - pnlPreview.AutoScrollPosition.X, deltaY - pnlPreview.AutoScrollPosition.Y)
        End If
    End Sub

    Private Sub cmdSaveOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveOptions.Click
        Try
            ' setOptions runs first so the file holds the current form values; an
            ' ArgumentException from it stops the save before SaveOptions is called.
            setOptions()
            ec.SaveOptions(txtOptionsfile.Text)
        Catch ex As ArgumentException
            MsgBox("Problem saving options file:" & Environment.NewLine & ex.Message)
        Catch ex As Exception
            MsgBox("Problem saving options file:" + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
        End Try
    End Sub

    Private Sub cmdReadOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadOptions.Click
        Try
            ' The file is loaded into the object first, and getOptions then copies the loaded
            ' values into the controls; on failure the form is left unchanged.
            ec.ReadOptions(txtOptionsfile.Text)
        Catch ex As Exception
            MsgBox("Problem reading options file:" + Environment.NewLine + ec.GetLastMessage())
            ec.ClearLastMessage()
            Exit Sub
        End Try
        getOptions()
    End Sub

    Private Sub cmdLoadMathMLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadMathMLFile.Click
        OpenFileDialog1.Title = "Load MathML File"
        OpenFileDialog1.FilterIndex = 1
        ' FileName is reset so a cancelled dialog leaves it empty, and that empty name is how
        ' cancellation is detected here.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName = "" Then
            Exit Sub
        End If

        Dim fileName = OpenFileDialog1.FileName
        Dim mathML
        Dim reader As System.IO.StreamReader
        Try
            reader = System.IO.File.OpenText(fileName)
            txtMathMLStatus.Text = "Input file: " + fileName
        Catch ex As Exception
            txtMathMLStatus.Text = ""
            MsgBox("Error reading file: " + fileName)
            Exit Sub
        End Try

        mathML = ""
        ' Lines are rejoined with the platform newline, so any line ending in the file is replaced
        ' and the text always ends with one extra newline.
        While Not reader.EndOfStream
            mathML = mathML + reader.ReadLine() + Environment.NewLine
        End While
        reader.Close()

        ' The text reaches the object only at the next setOptions call.
        rtxtMathML.Text = mathML
    End Sub

    Private Sub lblForeground_MouseOver(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblForeground.MouseMove
        ' Cursor.Current is set on every mouse move over the label, so the hand cursor shows while
        ' the pointer stays on it.
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub lblForeground_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblForeground.Click
        If ColorDialog1.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If

        ' Hex gives no leading zero, so single-digit values are padded to keep six digits. R 10, G
        ' 200 and B 255 become A, C8 and FF, which pad to #0AC8FF.
        Dim red As String = Hex(ColorDialog1.Color.R)
        If red.Length = 1 Then
            red = "0" & red
        End If
        Dim green As String = Hex(ColorDialog1.Color.G)
        If green.Length = 1 Then
            green = "0" & green
        End If
        Dim blue As String = Hex(ColorDialog1.Color.B)
        If blue.Length = 1 Then
            blue = "0" & blue
        End If

        cboForeground.Text = "#" & red & green & blue
    End Sub

    Private Sub lblBackground_MouseOver(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblBackground.MouseMove
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub lblBackground_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBackground.Click
        If ColorDialog1.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If

        ' Same conversion as the foreground label; the result goes to the background box.
        Dim red As String = Hex(ColorDialog1.Color.R)
        If red.Length = 1 Then
            red = "0" & red
        End If
        Dim green As String = Hex(ColorDialog1.Color.G)
        If green.Length = 1 Then
            green = "0" & green
        End If
        Dim blue As String = Hex(ColorDialog1.Color.B)
        If blue.Length = 1 Then
            blue = "0" & blue
        End If

        cboBackground.Text = "#" & red & green & blue
    End Sub

    Private Sub chkFontconfig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFontconfig.CheckedChanged
        ' Keeps the text box usable only while its option is on; getOptions relies on this when it
        ' sets the checkbox from a loaded value.
        txtFontconfig.Enabled = chkFontconfig.Checked
    End Sub

    Private Sub chkFontinfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFontinfo.CheckedChanged
        txtFontinfo.Enabled = chkFontinfo.Checked
    End Sub

    Private Sub chkFontencodingsdir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFontencodingsdir.CheckedChanged
        txtFontencodingsdir.Enabled = chkFontencodingsdir.Checked
    End Sub

    Private Sub chkLogfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogfile.CheckedChanged
        txtLogfile.Enabled = chkLogfile.Checked
    End Sub
End Class
