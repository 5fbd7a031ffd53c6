<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test a job of the program, each started from its menu item or toolbar button.</summary>
Public Class JobTests

    ''' <summary>
    ''' xUnit builds a new JobTests for each test, so this runs before every test. It resets the two
    ''' globals that the form reads, because tests share them and do not run in parallel.
    ''' </summary>
    Public Sub New()
        gCamflaData = New CamflaData
        gCamflaFile = ""
    End Sub

    <Fact>
    Public Sub StartLoadsTheFileGivenOrShowsTheError()
        ' 300×200 and 7 sit inside the ranges that RuleTests shows the setters clamp to (100 to
        ' 2000, and 1 to 10), so they come back unchanged.
        Dim data As New CamflaData With {.Size = New Size(300, 200), .Density = 7, .BackColor = Color.Navy}
        data.Pattern.Add(Color.Olive, 4)
        ' gCamflaFile is set before OpenMain, so the form loads this file as it starts.
        gCamflaFile = WriteData(data)
        Using fm_main As frmMain = OpenMain()
            Assert.Equal(New Size(300, 200), gCamflaData.Size)
            Assert.Equal(7, gCamflaData.Density)
            Assert.Equal(Color.Navy, gCamflaData.BackColor)
            ' Olive is RGB 128,128,0, so Rows gives 808000 followed by its frequency 4.
            Assert.Equal({"808000 4"}, Rows(gCamflaData))
            Assert.Equal(New Size(300, 200), fm_main.picWork.Size)
            Assert.Equal("画像サイズ 300 × 200", fm_main.sbInfo.Text)
        End Using

        ' The path is in a fresh, empty directory, so the file cannot exist. An error box is
        ' expected, and the form must still open.
        gCamflaFile = Path.Combine(NewTempDir(), "missing.camfla")
        ' The answer is armed before OpenMain because the box opens while the form starts. shown
        ' fills in only once the timer finds it.
        Dim shown As String() = AnswerMessageBox()
        Using fm_main As frmMain = OpenMain()
            Assert.Equal("エラー", shown(0))
            Assert.True(fm_main.Visible)
        End Using

        ' This is a well-formed file of the wrong type. Besides the error, Built staying False
        ' shows the loader never finished building a NotCamflaData.
        gCamflaFile = WriteData(New NotCamflaData)
        shown = AnswerMessageBox()
        Using fm_main As frmMain = OpenMain()
            Assert.Equal("エラー", shown(0))
            Assert.False(NotCamflaData.Built)
        End Using
    End Sub

    <Fact>
    Public Sub DrawFillsThePictureWithPatternColoursOrAsksForAPattern()
        gCamflaData.BackColor = Color.White
        ' With antialiasing off, every pixel must be the background or one of these two colours.
        gCamflaData.Pattern.Add(Color.Red, 10)
        gCamflaData.Pattern.Add(Color.Blue, 5)
        Using fm_main As frmMain = OpenMain()
            fm_main.MenuItemAntialiasing.Checked = False
            fm_main.MenuItem7.PerformClick()
            Dim colours As HashSet(Of Integer) = ColoursOf(fm_main.picWork.Image)
            Assert.Equal(gCamflaData.Size, fm_main.picWork.Image.Size)
            Assert.Subset(New HashSet(Of Integer)({Color.White.ToArgb, Color.Red.ToArgb, Color.Blue.ToArgb}), colours)
            Assert.True(colours.Count > 1)
            ' A drawn picture enables copy in the menu and toolbar, and save image.
            Assert.True(fm_main.MenuItem6.Enabled And fm_main.tbbCopy.Enabled And fm_main.MenuItem2.Enabled)
        End Using

        ' With every frequency at zero, drawing is refused. A message asks for a pattern, no image
        ' is made and save image stays disabled.
        gCamflaData.Pattern(0).Frequency = 0
        gCamflaData.Pattern(1).Frequency = 0
        Using fm_main As frmMain = OpenMain()
            ' Here the box opens on the click, not at start, so it is armed after OpenMain. Index
            ' 1 holds the message text.
            Dim shown As String() = AnswerMessageBox()
            fm_main.MenuItem7.PerformClick()
            Assert.Equal("迷彩パターンの設定を行ってください", shown(1))
            Assert.Null(fm_main.picWork.Image)
            Assert.False(fm_main.MenuItem2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AntialiasingTogglesBlendedEdges()
        gCamflaData.BackColor = Color.White
        gCamflaData.Pattern.Add(Color.Black, 10)
        Using fm_main As frmMain = OpenMain()
            Assert.True(fm_main.MenuItemAntialiasing.Checked)
            ' ClickToolbar raises tbMain's ButtonClick, the path of a real toolbar click.
            ClickToolbar(fm_main, fm_main.tbbDraw)
            ' Blended edges add shades between black and white, so there are more than two
            ' colours.
            Assert.True(ColoursOf(fm_main.picWork.Image).Count > 2)

            fm_main.MenuItemAntialiasing.PerformClick()
            Assert.False(fm_main.MenuItemAntialiasing.Checked)
            ClickToolbar(fm_main, fm_main.tbbDraw)
            ' Without blending, only white and black remain.
            Assert.Equal(2, ColoursOf(fm_main.picWork.Image).Count)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsStoresTheDialogOnOkAndNothingOnCancel()
        gCamflaData.BackColor = Color.White
        gCamflaData.Pattern.Add(Color.Red, 3)
        gCamflaData.Pattern.Add(Color.Green, 7)
        Using fm_main As frmMain = OpenMain()
            ' The dialog must show the current data: the density 5 that a new CamflaData holds,
            ' and the background as full ARGB hex (FFFFFFFF). Green is listed before red, though
            ' red was added first.
            Dim expected As String = gCamflaData.Size.Width & "x" & gCamflaData.Size.Height & " 5 FFFFFFFF 008000 7,FF0000 3"
            Dim shown As String = Nothing
            Dim listed As String() = Nothing
            Answer(Sub(dialog)
                       Dim fm_setting As frmSetting = CType(dialog, frmSetting)
                       With fm_setting
                           shown = .txtWidth.Text & "x" & .txtHeight.Text & " " & .txtDensity.Text & " " & _
                               Hex(.lblShowBackColor.BackColor.ToArgb) & " " & _
                               String.Join(",", .ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text))
                           ' An empty width is stored as the minimum 100, and density 12 as 10,
                           ' per the asserts below.
                           .txtWidth.Text = ""
                           .txtHeight.Text = "300"
                           .txtDensity.Text = "12"
                           ' btnAdd adds a white row with frequency 10.
                           .btnAdd.PerformClick()
                           .ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "FF0000").Selected = True
                           .ColorDialog1.Color = Color.FromArgb(10, 20, 30)
                           ' The nested Answer is armed before btnSelectColor opens the colour
                           ' dialog. Its OK turns the selected red row into 0A141E (10, 20, 30),
                           ' keeping frequency 3.
                           Answer(Sub(colorDialog) colorDialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
                           .btnSelectColor.PerformClick()
                           .ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "008000").Selected = True
                           ' Removing green leaves the recoloured row and the added white one.
                           .btnRemove.PerformClick()
                           listed = .ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray()
                           .btnOK.PerformClick()
                       End With
                   End Sub)
            ' The settings dialog is modal, so this click returns only after the Answer above has
            ' pressed OK.
            fm_main.MenuItem12.PerformClick()

            Assert.Equal(expected, shown)
            Assert.Equal({"0A141E 3", "FFFFFF 10"}, listed)
            ' OK stores the rows in the order the list shows them.
            Assert.Equal(listed, Rows(gCamflaData))
            Assert.Equal(New Size(100, 300), gCamflaData.Size)
            Assert.Equal(10, gCamflaData.Density)
            Assert.Equal(New Size(100, 300), fm_main.picWork.Size)
            Assert.Equal("画像サイズ 100 × 300", fm_main.sbInfo.Text)

            ' After edits to width and rows, Cancel must leave even the object reference
            ' unchanged, which Assert.Same checks.
            Dim before As CamflaData = gCamflaData
            Answer(Sub(dialog)
                       Dim fm_setting As frmSetting = CType(dialog, frmSetting)
                       fm_setting.txtWidth.Text = "800"
                       fm_setting.btnAdd.PerformClick()
                       fm_setting.btnCancel.PerformClick()
                   End Sub)
            ClickToolbar(fm_main, fm_main.tbbSetting)
            Assert.Same(before, gCamflaData)
            Assert.Equal(New Size(100, 300), gCamflaData.Size)
            Assert.Equal(listed, Rows(gCamflaData))
        End Using
    End Sub

    <Fact>
    Public Sub SaveSettingsWritesNameDotCamfla()
        Dim dir As String = NewTempDir()
        Using fm_main As frmMain = OpenMain()
            ' The global is changed after the form opens, so the save writes what is in memory.
            gCamflaData.Density = 8
            gCamflaData.Pattern.Add(Color.Olive, 6)
            ' The name lacks .camfla, so it is appended, giving mine.v1.camfla.
            AnswerFileDialog(Path.Combine(dir, "mine.v1"))
            fm_main.MenuItem14.PerformClick()
        End Using
        Dim saved As CamflaData = ReadData(Path.Combine(dir, "mine.v1.camfla"))
        Assert.Equal(gCamflaData.Size, saved.Size)
        Assert.Equal(8, saved.Density)
        Assert.Equal({"808000 6"}, Rows(saved))
    End Sub

    <Fact>
    Public Sub LoadSettingsReadsASavedFileBack()
        Dim filename As String = Path.Combine(NewTempDir(), "saved.camfla")
        Using fm_main As frmMain = OpenMain()
            gCamflaData.Size = New Size(400, 250)
            gCamflaData.Pattern.Add(Color.Teal, 9)
            AnswerFileDialog(filename)
            fm_main.MenuItem14.PerformClick()

            ' Replacing the global shows that the rows below came from the file.
            gCamflaData = New CamflaData
            AnswerFileDialog(filename)
            fm_main.MenuItem13.PerformClick()
            Assert.Equal({"008080 9"}, Rows(gCamflaData))
            Assert.Equal(New Size(400, 250), fm_main.picWork.Size)
            Assert.Equal("画像サイズ 400 × 250", fm_main.sbInfo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveImageWritesTheFormatOfTheExtensionOrFilter()
        Dim dir As String = NewTempDir()
        gCamflaData.Pattern.Add(Color.Maroon, 10)
        Using fm_main As frmMain = OpenMain()
            ' Draw first, so there is an image to save.
            fm_main.MenuItem7.PerformClick()
            AnswerFileDialog(Path.Combine(dir, "camo.png"))
            fm_main.MenuItem2.PerformClick()
            ' Filter index 1 selects the dialog's first entry. The file saved as camo.bmp, in BMP
            ' format, shows that a name without an extension takes both from that entry.
            AnswerFileDialog(Path.Combine(dir, "camo"), 1)
            fm_main.MenuItem2.PerformClick()
        End Using
        Using png As Image = Image.FromFile(Path.Combine(dir, "camo.png"))
            Assert.Equal(ImageFormat.Png.Guid, png.RawFormat.Guid)
            Assert.Equal(gCamflaData.Size, png.Size)
        End Using
        Using bmp As Image = Image.FromFile(Path.Combine(dir, "camo.bmp"))
            Assert.Equal(ImageFormat.Bmp.Guid, bmp.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub CopyRunsFromMenuAndToolbarOnADrawnPicture()
        gCamflaData.Pattern.Add(Color.Gray, 10)
        Using fm_main As frmMain = OpenMain()
            ' There are no asserts. The test passes if copying from the menu and then the toolbar
            ' raises nothing.
            fm_main.MenuItem7.PerformClick()
            fm_main.MenuItem6.PerformClick()
            ClickToolbar(fm_main, fm_main.tbbCopy)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionBox()
        Using fm_main As frmMain = OpenMain()
            Dim shown As String() = AnswerMessageBox()
            fm_main.MenuItem10.PerformClick()
            Assert.Equal("バージョン情報", shown(0))
            Assert.StartsWith("迷彩もどき自動生成", shown(1))
        End Using
    End Sub

End Class

''' <summary>A type that no settings file holds; it notes when a formatter builds one.</summary>
<Serializable>
Public Class NotCamflaData
    ''' <summary>
    ''' Shared, so the test can read it without the instance that deserialization would build.
    ''' </summary>
    Public Shared Built As Boolean
    <System.Runtime.Serialization.OnDeserialized>
    Private Sub Deserialized(ByVal context As System.Runtime.Serialization.StreamingContext)
        ' OnDeserialized runs only after a formatter has finished rebuilding an instance.
        Built = True
    End Sub
End Class
