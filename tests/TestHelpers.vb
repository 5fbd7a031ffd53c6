''' <summary>
''' Drives the program as a user would: opens frmMain as Main does, clicks its toolbar and
''' answers the modal dialogs it opens from a Windows Forms Timer.
''' </summary>
Module TestHelpers

    Public Function OpenMain() As frmMain
        Dim fm_main As New frmMain
        fm_main.Show()
        Application.DoEvents()
        Return fm_main
    End Function

    ''' <summary>Runs answerForm on the next modal dialog that opens after this call.</summary>
    Public Sub Answer(ByVal answerForm As Action(Of Form))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms.Cast(Of Form). _
                                       FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not before.Contains(f))
                                   If shown Is Nothing Then Return
                                   timer.Dispose()
                                   answerForm(shown)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next file dialog with a path typed as its name and the filter given.</summary>
    Public Sub AnswerFileDialog(ByVal filename As String, Optional ByVal filterIndex As Integer = 0)
        Answer(Sub(dialog)
                   Dim boxes = dialog.Controls.OfType(Of ComboBox)()
                   If filterIndex > 0 Then
                       boxes.First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDownList).SelectedIndex = filterIndex - 1
                   End If
                   boxes.First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDown).Text = filename
                   PressAccept(dialog)
               End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next MessageBox with OK; the array then holds its caption and its text, as Mono's
    ''' MessageBoxForm keeps it.
    ''' </summary>
    Public Function AnswerMessageBox() As String()
        Dim shown(1) As String
        Answer(Sub(box)
                   shown(0) = box.Text
                   shown(1) = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                   PressAccept(box)
               End Sub)
        Return shown
    End Function

    Public Sub PressAccept(ByVal dialog As Form)
        CType(dialog.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>A click on a toolbar button, which raises tbMain's ButtonClick.</summary>
    Public Sub ClickToolbar(ByVal fm_main As frmMain, ByVal button As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance). _
            Invoke(fm_main.tbMain, New Object() {New ToolBarButtonClickEventArgs(button)})
    End Sub

    Public Function ColoursOf(ByVal picture As Image) As HashSet(Of Integer)
        Dim colours As New HashSet(Of Integer)
        Dim bmp As Bitmap = CType(picture, Bitmap)
        For y As Integer = 0 To bmp.Height - 1
            For x As Integer = 0 To bmp.Width - 1
                colours.Add(bmp.GetPixel(x, y).ToArgb)
            Next
        Next
        Return colours
    End Function

    Public Function NewTempDir() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "camfla-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public Function ReadData(ByVal filename As String) As CamflaData
        Using fs As FileStream = File.OpenRead(filename)
            Return DirectCast(New BinaryFormatter().Deserialize(fs), CamflaData)
        End Using
    End Function

    Public Function WriteData(ByVal data As Object) As String
        Dim filename As String = Path.Combine(NewTempDir(), "start.camfla")
        Using fs As FileStream = File.Create(filename)
            Call New BinaryFormatter().Serialize(fs, data)
        End Using
        Return filename
    End Function

    ''' <summary>Each row as "RRGGBB frequency".</summary>
    Public Function Rows(ByVal data As CamflaData) As String()
        Return data.Pattern.Cast(Of CamflaData.CamflaPattern)(). _
            Select(Function(p) Hex(p.Color.ToArgb And &HFFFFFF).PadLeft(6, "0"c) & " " & p.Frequency).ToArray()
    End Function

End Module
