''' <summary>
''' A plain stand-in for the registered Equation Composer renderer, which no registry serves and
''' which cannot be registered here. The form creates it by its ProgID with CreateObject and calls it
''' late-bound; it has only the members that the form calls. It does no MathML layout: it draws the
''' text of the token elements on one line. It cannot validate licences, so every licence is refused
''' unless a test switches LicenseAccepted on.
''' </summary>
Public Class EquationComposer
    ' Only a test's own call may set this; nothing in the program does.
    Public Shared LicenseAccepted As Boolean = False

    ' Used when the form sends 0 after a point size or dpi that is not a number.
    Const DefaultPointSize As Double = 12.0
    Const DefaultDPI As Integer = 96

    ' The options in the order SaveOptions writes them and ReadOptions applies them
    Shared ReadOnly OptionNames() As String = {"Verbosity", "LogFile", "License", "MathML", "Foreground", "Background", "PointSize", "DPI", "BaseFont", "FontConfig", "FontInfo", "FontEncodingsDir", "ImageFolder", "ImageName", "ImageType"}

    Dim lastMessage As String = ""
    Dim licensed As Boolean = False
    Dim verbosity As String = "normal"
    Dim logFile As String = ""
    Dim license As String = ""
    Dim mathML As String = ""
    Dim foreground As String = "black"
    Dim background As String = "white"
    Dim pointSize As Double = DefaultPointSize
    Dim dpi As Integer = DefaultDPI
    Dim baseFont As String = "Times New Roman"
    Dim fontConfig As String = ""
    Dim fontInfo As String = ""
    Dim fontEncodingsDir As String = ""
    Dim imageFolder As String = ""
    Dim imageName As String = "img"
    Dim imageType As String = "gif"

    ' Size in pixels of the last image
    Dim width As Integer = 0
    Dim height As Integer = 0

    Public Function GetLastMessage() As String
        Return lastMessage
    End Function

    Public Sub ClearLastMessage()
        lastMessage = ""
    End Sub

    ' Record a message, and append it to the log file while one is set
    Private Sub Note(ByVal message As String)
        lastMessage = message
        If logFile <> "" Then
            File.AppendAllText(logFile, message & Environment.NewLine)
        End If
    End Sub

    ' A member that fails records its message, then throws; the form shows GetLastMessage().
    Private Sub Fail(ByVal message As String)
        Note(message)
        Throw New Exception(message)
    End Sub

    ' An empty path clears the value; any other must name a file or folder that exists.
    Private Function ExistingPath(ByVal value As String, ByVal isFolder As Boolean, ByVal what As String) As String
        If value <> "" And Not If(isFolder, Directory.Exists(value), File.Exists(value)) Then
            Fail("The " & what & " does not exist: " & value)
        End If
        Return value
    End Function

    ' A colour name that System.Drawing knows ("transparent" among them), or #RRGGBB
    Private Function KnownColor(ByVal value As String) As String
        If Not (Color.FromName(value).IsKnownColor Or Regex.IsMatch(value, "^#[0-9A-Fa-f]{6}$")) Then
            Fail("Unknown colour: " & value)
        End If
        Return value
    End Function

    Private Function NotEmpty(ByVal value As String, ByVal what As String) As String
        If value = "" Then
            Fail("The " & what & " cannot be empty.")
        End If
        Return value
    End Function

    Public Sub SetVerbosity(ByVal value As String)
        If Not {"mute", "normal", "debug"}.Contains(value) Then
            Fail("Unknown verbosity: " & value)
        End If
        verbosity = value
    End Sub

    Public Function GetVerbosity() As String
        Return verbosity
    End Function

    Public Sub SetLogFile(ByVal value As String)
        logFile = value
    End Sub

    Public Function GetLogFile() As String
        Return logFile
    End Function

    ' The maker's licence files cannot be validated here: every licence is refused unless a test
    ' has switched LicenseAccepted on.
    Public Sub SetLicense(ByVal value As String)
        licensed = LicenseAccepted
        If Not licensed Then
            Fail("The license could not be validated: " & value)
        End If
        license = value
    End Sub

    Public Function GetLicense() As String
        Return license
    End Function

    ' The text is stored as given once it parses.
    Public Sub SetMathML(ByVal value As String)
        Words(value)
        mathML = value
    End Sub

    Public Function GetMathML() As String
        Return mathML
    End Function

    Public Sub SetForeground(ByVal value As String)
        foreground = KnownColor(value)
    End Sub

    Public Function GetForeground() As String
        Return foreground
    End Function

    Public Sub SetBackground(ByVal value As String)
        background = KnownColor(value)
    End Sub

    Public Function GetBackground() As String
        Return background
    End Function

    ' 0 means the default
    Public Sub SetPointSize(ByVal value As Double)
        If value < 0 Then
            Fail("The point size cannot be negative: " & value)
        End If
        pointSize = If(value = 0, DefaultPointSize, value)
    End Sub

    Public Function GetPointSize() As Double
        Return pointSize
    End Function

    ' 0 means the default
    Public Sub SetDPI(ByVal value As Integer)
        If value < 0 Then
            Fail("The dpi cannot be negative: " & value)
        End If
        dpi = If(value = 0, DefaultDPI, value)
    End Sub

    Public Function GetDPI() As Integer
        Return dpi
    End Function

    Public Sub SetBaseFont(ByVal value As String)
        baseFont = NotEmpty(value, "base font")
    End Sub

    Public Function GetBaseFont() As String
        Return baseFont
    End Function

    Public Sub SetFontConfig(ByVal value As String)
        fontConfig = ExistingPath(value, False, "font config file")
    End Sub

    Public Function GetFontConfig() As String
        Return fontConfig
    End Function

    Public Sub SetFontInfo(ByVal value As String)
        fontInfo = ExistingPath(value, False, "font info file")
    End Sub

    Public Function GetFontInfo() As String
        Return fontInfo
    End Function

    Public Sub SetFontEncodingsDir(ByVal value As String)
        fontEncodingsDir = ExistingPath(value, True, "font encodings folder")
    End Sub

    Public Function GetFontEncodingsDir() As String
        Return fontEncodingsDir
    End Function

    Public Sub SetImageFolder(ByVal value As String)
        imageFolder = ExistingPath(value, True, "image folder")
    End Sub

    Public Function GetImageFolder() As String
        Return imageFolder
    End Function

    Public Sub SetImageName(ByVal value As String)
        imageName = NotEmpty(value, "image name")
    End Sub

    Public Function GetImageName() As String
        Return imageName
    End Function

    Public Sub SetImageType(ByVal value As String)
        If Not {"gif", "png", "eps"}.Contains(value) Then
            Fail("Unknown image type: " & value)
        End If
        imageType = value
    End Sub

    Public Function GetImageType() As String
        Return imageType
    End Function

    Public Function GetWidth() As Integer
        Return width
    End Function

    Public Function GetHeight() As Integer
        Return height
    End Function

    ' The text of the token elements in document order, separated by spaces. MathML's named
    ' character references that HtmlDecode knows become their characters; the others stay as
    ' their names. XML's own five are left to the parser.
    Private Function Words(ByVal text As String) As String
        Dim root As XElement = Nothing
        Try
            root = XElement.Parse(Regex.Replace(text, "&(\w+);", _
                Function(m) If({"lt", "gt", "amp", "quot", "apos"}.Contains(m.Groups(1).Value), m.Value, _
                    If(WebUtility.HtmlDecode(m.Value) = m.Value, m.Groups(1).Value, WebUtility.HtmlDecode(m.Value)))))
        Catch ex As Exception
            Fail("The MathML does not parse: " & ex.Message)
        End Try
        If root.Name.LocalName <> "math" Then
            Fail("The MathML's root is not <math>: <" & root.Name.LocalName & ">")
        End If
        Return String.Join(" ", From element In root.Descendants()
                                Where {"mi", "mn", "mo", "mtext", "ms"}.Contains(element.Name.LocalName)
                                Select element.Value.Trim())
    End Function

    Private Sub CheckLicensed()
        If Not licensed Then
            Fail("No license has been accepted. Processing cannot continue without one.")
        End If
    End Sub

    ' The image as file bytes: the words in the base font at point size x dpi / 72 pixels,
    ' foreground on background with a small margin, as gif, png or a minimal EPS.
    Private Function ImageBytes() As Byte()
        CheckLicensed()
        Dim text = Words(mathML)
        Dim pixels = pointSize * dpi / 72
        Dim margin = CInt(Math.Ceiling(pixels / 4))
        Using font As New Font(baseFont, CSng(pixels), GraphicsUnit.Pixel), image As New Bitmap(1, 1), measure = Graphics.FromImage(image)
            Dim size = measure.MeasureString(text, font)
            width = CInt(Math.Ceiling(size.Width)) + 2 * margin
            height = CInt(Math.Ceiling(size.Height)) + 2 * margin
            If imageType = "eps" Then
                Return Eps(text, margin)
            End If
            Using picture As New Bitmap(width, height), brush As New SolidBrush(ColorTranslator.FromHtml(foreground)), stream As New MemoryStream()
                Dim drawing = Graphics.FromImage(picture)
                drawing.Clear(ColorTranslator.FromHtml(background))
                drawing.DrawString(text, font, brush, margin, margin)
                drawing.Dispose()
                picture.Save(stream, If(imageType = "png", ImageFormat.Png, ImageFormat.Gif))
                Return stream.ToArray()
            End Using
        End Using
    End Function

    ' A minimal EPS of the same size that shows the same text. Pixels become points at 72 / dpi, and
    ' numbers are written with a "." whatever the culture.
    Private Function Eps(ByVal text As String, ByVal margin As Integer) As Byte()
        Dim points = Function(pixels As Double) (pixels * 72 / dpi).ToString("0.##", CultureInfo.InvariantCulture)
        Dim rgb = Function(name As String)
                      Dim c = ColorTranslator.FromHtml(name)
                      Return String.Join(" ", From channel In {c.R, c.G, c.B} Select (channel / 255).ToString("0.###", CultureInfo.InvariantCulture)) & " setrgbcolor "
                  End Function
        Dim lines As New StringBuilder()
        lines.AppendLine("%!PS-Adobe-3.0 EPSF-3.0")
        lines.AppendLine("%%BoundingBox: 0 0 " & Math.Ceiling(width * 72 / dpi) & " " & Math.Ceiling(height * 72 / dpi))
        If ColorTranslator.FromHtml(background).A > 0 Then
            lines.AppendLine(rgb(background) & "0 0 " & points(width) & " " & points(height) & " rectfill")
        End If
        lines.AppendLine("/" & baseFont.Replace(" ", "") & " findfont " & points(pointSize * dpi / 72) & " scalefont setfont")
        lines.AppendLine(rgb(foreground) & points(margin) & " " & points(height - margin - pointSize * dpi / 72) & " moveto")
        lines.AppendLine("(" & text.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") show")
        lines.AppendLine("showpage")
        lines.AppendLine("%%EOF")
        Return Encoding.GetEncoding("iso-8859-1").GetBytes(lines.ToString())
    End Function

    ' A name that contains "/" is a full path and the folder is not prepended.
    Private Function ImagePath() As String
        If imageName.Contains("/") Or imageFolder = "" Then
            Return imageName & "." & imageType
        End If
        Return imageFolder & "/" & imageName & "." & imageType
    End Function

    Public Sub GenerateImageFile()
        Dim bytes = ImageBytes()
        Dim path = ImagePath()
        Try
            File.WriteAllBytes(path, bytes)
        Catch ex As Exception
            Fail("The image could not be written to " & path & ": " & ex.Message)
        End Try
        If verbosity = "debug" Then
            Note("Image written to " & path & " (" & width & "x" & height & ")")
        End If
    End Sub

    Public Function GenerateImageData() As Byte()
        Return ImageBytes()
    End Function

    Public Function GenerateSpeechString() As String
        CheckLicensed()
        Return Words(mathML)
    End Function

    ' Every option, licence path and MathML included, one element each
    Public Sub SaveOptions(ByVal path As String)
        Try
            Dim options As New XElement("options", From name In OptionNames Select New XElement(name, CStr(CallByName(Me, "Get" & name, CallType.Method))))
            options.Save(path)
        Catch ex As Exception
            Fail("The options file could not be saved: " & path & ": " & ex.Message)
        End Try
    End Sub

    ' Each value goes through its setter's checks, but the licence path is only stored: SetLicense
    ' remains the only way in.
    Public Sub ReadOptions(ByVal path As String)
        Dim options As XElement = Nothing
        Try
            options = XElement.Load(path)
        Catch ex As Exception
            Fail("The options file could not be read: " & path & ": " & ex.Message)
        End Try
        For Each name In OptionNames
            Dim element = options.Element(name)
            If element Is Nothing Then
            ElseIf name = "License" Then
                license = element.Value
            Else
                CallByName(Me, "Set" & name, CallType.Method, element.Value)
            End If
        Next
    End Sub
End Class
