''' <summary>
''' Drives the real form as the program creates it, with the stand-in engine in the program's folder.
''' MsgBox and the file and colour dialogs are modal: a Windows Forms Timer started before the click
''' records and closes each message box, and answers any other dialog.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance creates its own randomly named folder under the temp path, so the files
    ''' one test writes (img.gif, options.xml, log.txt) never meet another test's. Dispose deletes
    ''' the folder.
    ''' </summary>
    ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ReadOnly startFolder As String = Environment.CurrentDirectory
    Dim form As frmEquationComposerApplication

    ' The texts of the message boxes shown during the last Answering
    ReadOnly boxes As New List(Of String)

    ''' <summary>
    ''' The form takes its default licence path and image folder from the current directory, so this
    ''' must run before any form is created. The first test expects folder &amp; "\alviren.lic" and
    ''' folder as the defaults.
    ''' </summary>
    Public Sub New()
        Environment.CurrentDirectory = folder
    End Sub

    ''' <summary>
    ''' The order matters here. The form is disposed first. The shared licence switch is reset so it
    ''' cannot carry into the next test. The current directory is moved back before the delete, so
    ''' the folder being removed is no longer the process's current directory.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then
            form.Dispose()
        End If
        MathFlowSDK.EquationComposer.LicenseAccepted = False
        Environment.CurrentDirectory = startFolder
        Directory.Delete(folder, True)
    End Sub

    ' Start the form in the test's folder; licensed switches the stand-in's licence check on first.
    Private Sub Start(Optional ByVal licensed As Boolean = False)
        ' LicenseAccepted is Shared and is read whenever SetLicense is called, so it has to be set
        ' before any click that sends the licence.
        MathFlowSDK.EquationComposer.LicenseAccepted = licensed
        form = New frmEquationComposerApplication()
        form.Show()
    End Sub

    ''' <summary>
    ''' GetField finds only fields declared on the given type, not private fields of its base
    ''' classes. That is why callers pass the declaring type, such as FileDialog for an
    ''' OpenFileDialog. A wrong name makes GetField return Nothing and the GetValue call fail.
    ''' </summary>
    Private Shared Function Field(ByVal type As Type, ByVal owner As Object, ByVal name As String) As Object
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ' Run action while a timer records and closes each message box, and hands the first other dialog
    ' to answer once no message box is open
    Private Sub Answering(ByVal action As Action, Optional ByVal answer As Action = Nothing)
        ' Cleared on each call, so after any Click the list holds only that click's boxes. An
        ' earlier call's boxes cannot satisfy a later assertion.
        boxes.Clear()
        ' A Windows Forms Timer ticks on the UI thread and keeps ticking inside the message loop
        ' of a modal MsgBox or dialog. That lets the handler act while action() is still blocked.
        Using timer As New Timer With {.Interval = 20}
            ' A dialog can stay open across several ticks, so this flag makes the answer posted at
            ' most once per Answering call.
            Dim answered = False
            AddHandler timer.Tick, Sub()
                                       ' The main form is left out; anything else visible counts
                                       ' as a box or dialog.
                                       Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form AndAlso f.Visible).ToList()
                                       ' A message box is recognised by its type's name, and its
                                       ' text is read from its private msgbox_text field.
                                       Dim box = open.FirstOrDefault(Function(f) f.GetType().Name.EndsWith("MessageBoxForm"))
                                       If box IsNot Nothing Then
                                           boxes.Add(Field(box.GetType(), box, "msgbox_text"))
                                           box.Close()
                                       ElseIf open.Any() And Not answered Then
                                           ' Posted, so that a box that the answer opens finds the timer free
                                           answered = True
                                           form.BeginInvoke(answer)
                                       End If
                                   End Sub
            ' Started before action, because action does not return until every box and dialog it
            ' opens has been closed. The Using block then disposes the timer, which stops it.
            timer.Start()
            action()
        End Using
    End Sub

    ''' <summary>
    ''' Clicks with no dialog answer, so only message boxes are handled, and their texts are
    ''' collected in boxes.
    ''' </summary>
    Private Sub Click(ByVal button As Button)
        Answering(AddressOf button.PerformClick)
    End Sub

    Private Shared Sub Press(ByVal dialog As CommonDialog, ByVal type As Type, ByVal button As String)
        CType(Field(type, dialog, button), Button).PerformClick()
    End Sub

    ' Call a protected event raiser such as OnClick or OnMouseDown, as a user's action would
    Private Shared Sub Raise(ByVal control As Control, ByVal name As String, ByVal e As EventArgs)
        ' The method is looked up on Control. Invoking it through reflection still dispatches to
        ' any override, and it fires the handlers the form attached, as a real click or mouse
        ' action would.
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ' The form's Equation Composer object
    Private Function Engine() As Object
        ' Returned as Object, so calls such as Engine().GetWidth() are late-bound, the same way
        ' the form calls the engine.
        Return Field(GetType(frmEquationComposerApplication), form, "ec")
    End Function

    Private Function OptionControls() As String()
        ' Tests compare these arrays position by position. Index 1 is the MathML box, which the
        ' first test checks separately.
        Return {form.txtLicense.Text, form.rtxtMathML.Text, form.cboForeground.Text, form.cboBackground.Text, form.txtPointsize.Text, form.cboDPI.Text, form.cboBasefont.Text, form.txtImagefolder.Text, form.txtImagename.Text, form.cboImagetype.Text, form.cboVerbosity.Text}
    End Function

    <Fact>
    Public Sub StartOpensTheWindowWithTheSampleAndTheDefaults()
        ' Read once the program's own start has shown the window
        Dim seen As String() = Nothing
        ' Polls every 200 ms until the program's own start has made the window visible. Closing it
        ' then lets the Run call below return.
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       ' Stored in the field so that Dispose also disposes the
                                       ' form created by the program's start.
                                       form = Application.OpenForms.OfType(Of frmEquationComposerApplication)().SingleOrDefault()
                                       If form Is Nothing OrElse Not form.Visible Then
                                           Return
                                       End If
                                       timer.Stop()
                                       ' The options file box is appended as a twelfth value,
                                       ' after the eleven option controls.
                                       seen = OptionControls().Concat({form.txtOptionsfile.Text}).ToArray()
                                       form.Close()
                                   End Sub
            timer.Start()
            ' Runs the program's own startup with an empty command line. The call returns when the
            ' main window closes.
            Global.EquationComposerApplication.My.MyProject.Application.Run({})
        End Using
        Assert.StartsWith("<math>", seen(1))
        Assert.Contains("<mi>&pi;</mi>", seen(1))
        ' With index 1 dropped, eleven values remain, in OptionControls order followed by the
        ' options file box. The licence path is joined with "\" while the image folder is the bare
        ' folder.
        Assert.Equal({folder & "\alviren.lic", "black", "white", "24", "96", "Times New Roman", folder, "img", "gif", "normal", ""}, seen.Where(Function(value, index) index <> 1))

        ' The options file box is filled only when options.xml is in the start folder.
        File.WriteAllText(folder & "/options.xml", "<options />")
        ' Only the constructor runs, without Show, so filling the options file box happens during
        ' construction.
        Using second As New frmEquationComposerApplication()
            Assert.Equal(folder & "\options.xml", second.txtOptionsfile.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GenerateImageFileWritesGifAndPngAndShowsThemAtTheirSize()
        Start(licensed:=True)
        For Each type In {"gif", "png"}
            form.cboImagetype.SelectedItem = type
            Click(form.cmdGenerateImageFile)
            Dim written = folder & "/img." & type
            ' Disposed before the next generate. Image.FromFile keeps the file open while the
            ' image lives.
            Using image = System.Drawing.Image.FromFile(written)
                Assert.Equal(If(type = "gif", Imaging.ImageFormat.Gif, Imaging.ImageFormat.Png), image.RawFormat)
                Assert.Equal(image.Size, form.picPreview.Size)
                Assert.Equal(image.Size, form.picPreview.Image.Size)
            End Using
            Assert.True(form.picPreview.Visible)
            Assert.Equal("Image saved to " & written, form.txtStatus.Text)
        Next
        ' boxes is cleared by each Click, so this sees only the png run's boxes.
        Assert.Empty(boxes)

        ' A name that contains "/" is a full path: the folder is not prepended.
        form.txtImagename.Text = folder & "/named"
        Click(form.cmdGenerateImageFile)
        Assert.True(File.Exists(folder & "/named.png"))
        Assert.Equal("Image saved to " & folder & "/named.png", form.txtStatus.Text)
    End Sub

    <Fact>
    Public Sub EpsIsWrittenWithoutPreviewAndWarnedOfOnce()
        Start(licensed:=True)
        ' Choosing eps opens a modal warning, so the selection is made inside Answering.
        Answering(Sub() form.cboImagetype.SelectedItem = "eps")
        Assert.Equal({"The application cannot create a preview of this EPS file, but it will save it"}, boxes)
        form.cboImagetype.SelectedItem = "gif"
        ' Selecting eps a second time on the same form shows nothing, which shows the warning is
        ' given once per form.
        Answering(Sub() form.cboImagetype.SelectedItem = "eps")
        Assert.Empty(boxes)

        Click(form.cmdGenerateImageFile)
        Assert.StartsWith("%!PS-Adobe-3.0 EPSF-3.0", File.ReadAllText(folder & "/img.eps"))
        Assert.False(form.picPreview.Visible)
    End Sub

    <Fact>
    Public Sub GenerateImageDataShowsTheImageInMemoryWithItsBorder()
        Start(licensed:=True)
        ' Pre-filled so that the empty status afterwards proves GenerateImageData clears it.
        form.txtStatus.Text = "Image saved to an earlier file"
        Click(form.cmdGenerateImageData)
        ' The engine's width and height are the measured text plus a margin on each side. Example:
        ' at 24 points and 96 dpi the font is 32 pixels and each margin ceil(32 / 4) = 8.
        Assert.Equal(New Size(Engine().GetWidth(), Engine().GetHeight()), form.picPreview.Image.Size)
        Assert.Equal(BorderStyle.Fixed3D, form.picPreview.BorderStyle)
        Assert.True(form.picPreview.Visible)
        Assert.Equal("", form.txtStatus.Text)
        Assert.False(File.Exists(folder & "/img.gif"))

        ' An image too large to draw is reported in a box.
        form.txtPointsize.Text = "10000"
        Click(form.cmdGenerateImageData)
        Assert.StartsWith("Problem getting equation image data:", boxes.Single())
    End Sub

    <Fact>
    Public Sub ClearImageAndClearSpeechStringEmptyTheirBoxes()
        Start(licensed:=True)
        Click(form.cmdGenerateImageFile)
        Click(form.cmdGenerateSpeechString)
        Click(form.cmdClear)
        Click(form.cmdClearSpeechString)
        Assert.False(form.picPreview.Visible)
        Assert.Equal("", form.txtStatus.Text)
        Assert.Equal("", form.rtxtSpeechString.Text)
    End Sub

    <Fact>
    Public Sub GenerateSpeechStringGivesTheWordsOfTheMathML()
        Start(licensed:=True)
        Click(form.cmdGenerateSpeechString)
        ' The sample's token texts: &pi; decodes to character 960. &InvisibleTimes; and
        ' &ImaginaryI; are names HtmlDecode does not know, so the engine keeps them as bare names.
        Assert.Equal("e " & ChrW(960) & " InvisibleTimes ImaginaryI + 1 = 0", form.rtxtSpeechString.Text)
    End Sub

    <Fact>
    Public Sub ReadOptionsBringsBackWhatSaveOptionsWrote()
        Start(licensed:=True)
        form.txtOptionsfile.Text = folder & "/options.xml"
        form.rtxtMathML.Text = "<math><mi>x</mi></math>"
        form.cboForeground.Text = "#0A80FF"
        form.cboBackground.Text = "transparent"
        form.txtPointsize.Text = "30"
        form.cboDPI.Text = "120"
        form.cboBasefont.Text = "Arial"
        form.txtImagename.Text = "saved"
        form.cboImagetype.SelectedItem = "png"
        form.chkLogfile.Checked = True
        form.txtLogfile.Text = folder & "/log.txt"
        Click(form.cmdSaveOptions)
        ' A snapshot of the controls as saved. Every control is changed below, and reading the
        ' file must bring all of them back.
        Dim saved = OptionControls()

        form.txtLicense.Text = "other.lic"
        form.rtxtMathML.Text = "<math />"
        form.cboForeground.Text = "red"
        form.cboBackground.Text = "yellow"
        form.txtPointsize.Text = "10"
        form.cboDPI.Text = "72"
        form.cboBasefont.Text = "Courier New"
        form.txtImagefolder.Text = Path.GetTempPath()
        form.txtImagename.Text = "changed"
        form.cboImagetype.SelectedItem = "gif"
        form.cboVerbosity.SelectedItem = "debug"
        ' Unchecked before the read, so that the next check shows the read restored the log file.
        form.chkLogfile.Checked = False
        Click(form.cmdReadOptions)
        Assert.Equal(saved, OptionControls())
        Assert.Empty(boxes)

        ' The log file read back is kept by the next generate.
        Click(form.cmdGenerateImageFile)
        ' An unchecked log box would send "" and clear the engine, as the last part of the
        ' checked-boxes test shows. This value therefore shows the read also set the checkbox
        ' again.
        Assert.Equal(folder & "/log.txt", Engine().GetLogFile())

        ' A file that cannot be read is named, and the controls stay as they were.
        form.txtOptionsfile.Text = folder & "/missing.xml"
        form.cboForeground.Text = "red"
        ' The engine's ReadOptions fails on a missing file before applying any element, so nothing
        ' is changed.
        Click(form.cmdReadOptions)
        Assert.StartsWith("Problem reading options file:", boxes.Single())
        Assert.Contains(folder & "/missing.xml", boxes.Single())
        Assert.Equal("red", form.cboForeground.Text)
    End Sub

    <Fact>
    Public Sub LoadMathMLFileFillsTheBoxAndCancelChangesNothing()
        ' Unlicensed, since loading a file never calls the engine.
        Start()
        Dim chosen = folder & "/equation.mml"
        File.WriteAllLines(chosen, {"<math>", "<mn>2</mn>", "</math>"})
        form.OpenFileDialog1.InitialDirectory = folder
        Answering(AddressOf form.cmdLoadMathMLFile.PerformClick, Sub()
                                                                     ' The full path is typed into the dialog's own file
                                                                     ' name box, found through the FileDialog field, and
                                                                     ' then the open button is pressed.
                                                                     CType(Field(GetType(FileDialog), form.OpenFileDialog1, "fileNameComboBox"), ComboBox).Text = chosen
                                                                     Press(form.OpenFileDialog1, GetType(FileDialog), "openSaveButton")
                                                                 End Sub)
        Assert.Empty(boxes)
        ' File.WriteAllLines ends every line with NewLine, the last one included, so the loaded
        ' text has a trailing NewLine.
        Dim loaded = "<math>" & Environment.NewLine & "<mn>2</mn>" & Environment.NewLine & "</math>" & Environment.NewLine
        Assert.Equal(loaded, form.rtxtMathML.Text)
        Assert.Equal("Input file: " & chosen, form.txtMathMLStatus.Text)

        Answering(AddressOf form.cmdLoadMathMLFile.PerformClick, Sub() Press(form.OpenFileDialog1, GetType(FileDialog), "cancelButton"))
        Assert.Equal(loaded, form.rtxtMathML.Text)
        Assert.Equal("Input file: " & chosen, form.txtMathMLStatus.Text)
    End Sub

    <Fact>
    Public Sub ColourDialogGivesTwoHexDigitsAChannel()
        Start()
        For Each pair In {(form.lblForeground, form.cboForeground), (form.lblBackground, form.cboBackground)}
            ' Reset on each pass because the dialog keeps the last colour it was given.
            form.ColorDialog1.Color = Color.FromArgb(10, 128, 255)
            Answering(Sub() Raise(pair.Item1, "OnClick", EventArgs.Empty), Sub() Press(form.ColorDialog1, GetType(ColorDialog), "okButton"))
            ' Each channel becomes two upper-case hex digits, zero-padded: 10, 128, 255 gives 0A,
            ' 80, FF.
            Assert.Equal("#0A80FF", pair.Item2.Text)
        Next
    End Sub

    <Fact>
    Public Sub CheckedBoxesAreSentAndUncheckedOnesClearTheEngine()
        Start(licensed:=True)
        Dim fontFile = folder & "/fonts.conf"
        Dim logFile = folder & "/log.txt"
        ' Created empty: the engine only checks that the path exists.
        File.WriteAllText(fontFile, "")
        Dim pairs = {(form.chkFontconfig, form.txtFontconfig), (form.chkFontinfo, form.txtFontinfo), (form.chkFontencodingsdir, form.txtFontencodingsdir), (form.chkLogfile, form.txtLogfile)}
        For Each pair In pairs
            pair.Item1.Checked = True
            Assert.True(pair.Item2.Enabled)
        Next
        form.txtFontconfig.Text = fontFile
        form.txtFontinfo.Text = fontFile
        form.txtFontencodingsdir.Text = folder
        form.txtLogfile.Text = logFile
        ' An unknown colour makes the engine record its message. The log file, already set, then
        ' receives it, which the check on the log's contents relies on.
        form.cboForeground.Text = "nocolour"
        Click(form.cmdGenerateImageFile)
        Assert.Equal({fontFile, fontFile, folder, logFile}, {Engine().GetFontConfig(), Engine().GetFontInfo(), Engine().GetFontEncodingsDir(), Engine().GetLogFile()})
        Assert.Contains("nocolour", File.ReadAllText(logFile))

        For Each pair In pairs
            pair.Item1.Checked = False
            Assert.False(pair.Item2.Enabled)
        Next
        Click(form.cmdGenerateImageFile)
        ' Unchecked boxes send "", which the engine's path checks accept as clearing the value.
        Assert.Equal({"", "", "", ""}, {Engine().GetFontConfig(), Engine().GetFontInfo(), Engine().GetFontEncodingsDir(), Engine().GetLogFile()})
    End Sub

    <Fact>
    Public Sub DraggingALargeImageScrollsThePanel()
        Start(licensed:=True)
        ' 200 points at 96 dpi is a font of about 267 pixels, so the preview is larger than its
        ' panel and can scroll.
        form.txtPointsize.Text = "200"
        Click(form.cmdGenerateImageFile)
        Raise(form.picPreview, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 50, 0))
        Raise(form.picPreview, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 60, 30, 0))
        ' The mouse moved by (-40, -20), so the panel scrolls 40 right and 20 down.
        ' AutoScrollPosition reports that scroll offset as negative numbers.
        Assert.Equal(New Point(-40, -20), form.pnlPreview.AutoScrollPosition)
    End Sub

    <Fact>
    Public Sub GenerateStopsWithoutALicenseOrWithoutGoodMathML()
        Start()
        Click(form.cmdGenerateImageFile)
        Assert.StartsWith("Problem setting options: ", boxes.Single())
        ' The form sends its default licence path, and the engine refuses it, since the switch is
        ' off.
        Assert.Contains("could not be validated: " & folder & "\alviren.lic", boxes.Single())
        form.txtLicense.Text = ""
        Click(form.cmdGenerateImageFile)
        ' This text is the form's own; the engine's licence messages are worded differently.
        Assert.Equal("Problem setting options: " & Environment.NewLine & "A license is required.  Processing cannot continue without one.", boxes.Single())

        ' Switched on mid-test, which works because the switch is shared and read at each
        ' SetLicense.
        MathFlowSDK.EquationComposer.LicenseAccepted = True
        form.txtLicense.Text = "any.lic"
        form.rtxtMathML.Text = ""
        Click(form.cmdGenerateImageFile)
        Assert.Equal("Problem setting options: " & Environment.NewLine & "MathML is required.  Processing cannot continue without it.", boxes.Single())
        ' The unclosed <math> makes XElement.Parse throw, and the engine reports it as not
        ' parsing.
        form.rtxtMathML.Text = "<math><mi>x</mi>"
        Click(form.cmdGenerateImageFile)
        Assert.Contains("There was a problem with the MathML.", boxes.Single())
        Assert.Contains("does not parse", boxes.Single())
        Assert.False(File.Exists(folder & "/img.gif"))
    End Sub

    <Fact>
    Public Sub BadEntriesAreReportedInOneBoxAndTheImageIsStillMade()
        Start(licensed:=True)
        ' Text that is not a number reaches the engine as 0, which selects its default point size
        ' or dpi.
        form.txtPointsize.Text = "24pt"
        form.cboDPI.Text = "many"
        form.cboBackground.Text = "nocolour"
        Click(form.cmdGenerateImageFile)
        Dim box = boxes.Single()
        Assert.StartsWith("Messages were generated setting equation composer parameters:", box)
        Assert.Contains("pointsize should be a double. Will use default value.", box)
        Assert.Contains("dpi should be an integer. Will use default value.", box)
        Assert.Contains("nocolour", box)
        ' Bad entries only warn: the image is still written.
        Assert.True(File.Exists(folder & "/img.gif"))
    End Sub

    <Fact>
    Public Sub MuteShowsNoBoxAndDebugShowsTheEnginesNote()
        Start(licensed:=True)
        form.cboBackground.Text = "nocolour"
        form.cboVerbosity.SelectedItem = "mute"
        Click(form.cmdGenerateImageFile)
        Assert.Empty(boxes)

        form.cboBackground.Text = "white"
        form.cboVerbosity.SelectedItem = "debug"
        Click(form.cmdGenerateImageFile)
        ' Under debug the engine records a note after writing. The path is joined with "/", and
        ' the note ends with the image's width and height.
        Assert.StartsWith("Image written to " & folder & "/img.gif", boxes.Single())
    End Sub
End Class
