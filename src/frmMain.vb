Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class frmMain

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim g As Graphics
        Dim xr As Integer, yr As Integer

        picWork.Size = New Size(gCamflaData.Size.Width * 2, gCamflaData.Size.Height * 2)
        picWork.Image = New Bitmap(picWork.Width, picWork.Height)
        g = Graphics.FromImage(picWork.Image)

        g.Clear(Color.White)
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        Dim rnd As New Random(DateTime.Now.Second * 1000 + DateTime.Now.Millisecond)
        Dim tx As Integer = picWork.Width \ 4
        Dim ty As Integer = picWork.Height \ 4
        Dim w2 As Integer = picWork.Width \ 2
        Dim h2 As Integer = picWork.Height \ 2
        xr = rnd.Next(tx, tx + w2)
        yr = rnd.Next(ty, ty + h2)

        drawPattern(g, picWork.Width, picWork.Height, xr, yr, Color.Black)

    End Sub

    '迷彩を配置
    Private Sub drawCamfla()
        ' Refuses to draw unless some pattern can be picked, then paints a fresh bitmap of the
        ' configured size. It scatters randomly coloured blobs over it, with a count scaled to
        ' density and area, and finally enables copy and image save.
        Dim g As Graphics
        Dim x As Integer, y As Integer
        Dim xr As Integer, yr As Integer
        Dim bIsExistsPattern As Boolean = False

        Dim i As Integer
        ' A pattern with Frequency 0 can never pass the acceptance test below, because rnd.Next(1,
        ' 11) is at least 1. With no positive frequency, that selection loop would never end. An
        ' empty Pattern list skips this loop and also ends up at the message.
        For i = 0 To gCamflaData.Pattern.Count - 1
            If gCamflaData.Pattern(i).Frequency > 0 Then
                bIsExistsPattern = True
                Exit For
            End If
        Next

        If bIsExistsPattern = False Then
            MessageBox.Show("迷彩パターンの設定を行ってください", "", MessageBoxButtons.OK)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The previous image is replaced by a new bitmap on each run, so nothing from the last
        ' generation survives.
        picWork.Size = New Size(gCamflaData.Size.Width, gCamflaData.Size.Height)
        picWork.Image = New Bitmap(picWork.Width, picWork.Height)
        g = Graphics.FromImage(picWork.Image)

        g.Clear(gCamflaData.BackColor)
        If MenuItemAntialiasing.Checked = True Then
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Else
            g.SmoothingMode = Drawing2D.SmoothingMode.None

        End If

        Dim rnd As New Random(DateTime.Now.Second * 1000 + DateTime.Now.Millisecond)
        x = picWork.Width
        y = picWork.Height

        Dim nMax As Integer
        ' Blob count grows with density and with area relative to 640×480. For example, Density 50
        ' at 640×480 gives 50/5*240 = 2400, while at 320×240 it gives 10*(240/4) = 600. The loop
        ' below runs nMax + 1 times.
        nMax = CInt(gCamflaData.Density / 5 * (240 / ((640 * 480) / (x * y))))

        Dim col As Color

        For i = 0 To nMax
            xr = rnd.Next(0, x)
            yr = rnd.Next(0, y)

            Dim j As Integer
            ' Rejection sampling: a pattern is picked uniformly, then accepted with chance
            ' Frequency/10. A pattern with Frequency 3 is accepted 30% of the time, and one with
            ' 10 or more is always accepted.
            Do
                j = rnd.Next(0, gCamflaData.Pattern.Count)
                If rnd.Next(1, 11) <= gCamflaData.Pattern(j).Frequency Then
                    col = gCamflaData.Pattern(j).Color
                    Exit Do
                End If

            Loop

            ' The canvas size is passed so drawPattern can wrap blobs that cross an edge.
            drawPattern(g, x, y, xr, yr, col)
        Next
        g.Dispose()

        '完了
        Me.Cursor = Cursors.Default
        ' These items act on picWork.Image, so they are enabled only once an image exists.
        MenuItem6.Enabled = True
        tbbCopy.Enabled = True
        MenuItem2.Enabled = True

    End Sub

    ''' <summary>
    ''' Traces a closed wavy outline around (x, y) in polar form and fills it at the point itself
    ''' and at eight copies shifted by one canvas width and/or height. A blob crossing an edge
    ''' therefore reappears on the opposite side, making the image tile seamlessly.
    ''' </summary>
    Private Sub drawPattern(ByVal g As Graphics, ByVal width As Integer, ByVal height As Integer, _
                            ByVal x As Integer, ByVal y As Integer, ByVal color As Color)

        ' The Static counter keeps its value between calls and cycles 1 to 1000. It varies the
        ' seed so that calls within the same millisecond do not get identical random sequences.
        Static nSeed As Integer = 0
        nSeed += 1
        If nSeed > 1000 Then nSeed = 1

        ' For example, at second 5, millisecond 200, with nSeed 3, the seed is 6 * 10003 + 200 =
        ' 60218.
        Dim rnd As Random = New Random((DateTime.Now.Second + 1) * (10000 + nSeed) + DateTime.Now.Millisecond)

        Dim amplitude As Integer = 0
        Dim freq1 As Integer = 0
        Dim freq2 As Integer = 0

        Dim r As Double
        Dim n As Integer


        Dim ft As Integer
        Dim j As Integer


        Dim rx As Double
        Dim ry As Double

        ' Three shape families. Case 0 sets only freq2 (2 to 4) and leaves freq1 and amplitude at
        ' 0. Case 1 sets freq1 to 3 or 5, freq2 to 4 or 5, and amplitude to 5 to 8. Case 2 sets
        ' freq2 to 4 or 5.
        ft = rnd.Next(0, 3)
        '２つの波形を重ねる。各波形の周波数と位相はランダム
        Select Case ft
            Case 0
                freq2 = rnd.Next(2, 5)
            Case 1
                freq1 = rnd.Next(0, 2) * 2 + 3
                freq2 = rnd.Next(0, 2) + 2 + 2
                amplitude = rnd.Next(0, 4) + 5
            Case 2
                freq2 = rnd.Next(4, 6)
        End Select
        rx = rnd.NextDouble * Math.PI
        ry = rnd.NextDouble * Math.PI
        ' n is added to the radius for x only, so every blob is stretched horizontally by 10 to 49
        ' pixels on each side.
        n = rnd.Next(10, 50)

        Dim cs() As Point, vcs() As Point
        Dim arw(), arh() As Integer

        j = 0
        ' (2π + 0.1) / 0.05 ≈ 127.7 rounds to 128 elements, matching the loop's angles 0, 0.05 …
        ' 6.35. Going slightly past 2π overlaps the start so the outline closes.
        ReDim cs(CInt((Math.PI * 2 + 0.1) / 0.05) - 1)
        ReDim vcs(CInt((Math.PI * 2 + 0.1) / 0.05) - 1)

        ' The offsets cover the 3×3 neighbourhood of canvas-sized shifts, including (0, 0) for the
        ' blob itself.
        ReDim arw(8), arh(8)
        arw(0) = -width : arh(0) = -height
        arw(1) = 0 : arh(1) = -height
        arw(2) = width : arh(2) = -height
        arw(3) = -width : arh(3) = 0
        arw(4) = 0 : arh(4) = 0
        arw(5) = width : arh(5) = 0
        arw(6) = -width : arh(6) = height
        arw(7) = 0 : arh(7) = height
        arw(8) = width : arh(8) = height

        For v2 As Double = 0 To Math.PI * 2 + 0.1 Step 0.05
            Select Case ft
                Case 0
                    ' For case 0, the wave sum lies in [-3, 3], so r lies in [(−21 + 25) * 0.5,
                    ' (21 + 25) * 0.5] = [2, 23]. Case 1 gives r in 7 to 18 at most, and case 2
                    ' gives 5 to 20, so the radius never goes negative.
                    r = ((2 * Math.Cos(v2 * 3 + rx) + Math.Sin(v2 * freq2 * 2 + ry)) * 7 + 25) * 0.5 'No1

                Case 1
                    r = ((Math.Sin(v2 * freq1 + rx) * amplitude - 3 * Math.Sin(v2 * freq2 * 2 + ry)) * 1 + 25) * 0.5 'No2

                Case 2
                    r = ((2 * Math.Sin(v2 * 3 + rx) - Math.Sin(v2 * freq2 * 2 + ry)) * 5 + 25) * 0.5
            End Select

            ' CInt rounds to the nearest integer pixel.
            Dim xto As Integer = CInt((Math.Cos(v2) * (r + n)) + x)
            Dim yto As Integer = CInt((Math.Sin(v2) * r) + y)
            cs(j) = New Point(xto, yto)
            j += 1
        Next

        Dim ivc As Integer

        ' vcs is reused as a buffer for each shifted copy, and each fill gets its own brush, which
        ' Using disposes.
        For cn As Integer = 0 To 8
            For ivc = 0 To cs.Length - 1
                vcs(ivc) = New Point(cs(ivc).X + arw(cn), cs(ivc).Y + arh(cn))
            Next

            Using br As New SolidBrush(color)
                g.FillPolygon(br, vcs)
            End Using

        Next

    End Sub

    ''' <summary>
    ''' Writes the whole current gCamflaData object, appending ".camfla" when the chosen name has
    ''' any other extension. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub saveCamflaData()
        If sfdSetting.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim filename As String = sfdSetting.FileName
        If (Path.GetExtension(filename) <> ".camfla") Then
            filename = filename & ".camfla"
        End If
        Try
            Dim fs As FileStream = File.Create(filename)
            Dim bnf As New BinaryFormatter
            bnf.Serialize(fs, gCamflaData)
            fs.Close()
            fs = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' An empty filename means ask the user; cancelling leaves gCamflaData untouched. gCamflaData
    ''' is replaced only after deserialization succeeds, so a failed load keeps the old settings.
    ''' </summary>
    Private Sub openCamflaData(Optional ByVal filename As String = "")
        If (filename = "") Then
            If ofdSetting.ShowDialog() <> DialogResult.OK Then Exit Sub
            filename = ofdSetting.FileName
        End If
        Try
            Using fs As FileStream = File.Open(filename, FileMode.Open, FileAccess.Read)
                Dim bnf As New BinaryFormatter
                bnf.Binder = New CamflaDataBinder
                gCamflaData = DirectCast(bnf.Deserialize(fs), CamflaData)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tbMain_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbMain.ButtonClick
        ' Buttons are matched by their Tag string, and any other tag is ignored. The handlers are
        ' called with Nothing because they do not use their arguments.
        Select Case e.Button.Tag
            Case "draw"
                MenuItem7_Click(Nothing, Nothing)
            Case "copy"
                MenuItem6_Click(Nothing, Nothing)
            Case "setting"
                MenuItem12_Click(Nothing, Nothing)
        End Select
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If (gCamflaFile <> "") Then
            openCamflaData(gCamflaFile)
            ' Must come before dispStates, which copies picWork's size back into gCamflaData.Size.
            picWork.Size = New Size(gCamflaData.Size.Width, gCamflaData.Size.Height)
        End If

        dispStates()

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        EditCamflaData()
        ' The size is applied to the picture box first so that dispStates writes the edited size
        ' back unchanged.
        picWork.Size = New Size(gCamflaData.Size.Width, gCamflaData.Size.Height)
        dispStates()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Clipboard.SetDataObject(picWork.Image)
    End Sub

    '迷彩の生成
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        drawCamfla()

    End Sub

    '迷彩パターンデータをロード
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        openCamflaData()
        ' This runs even if the open was cancelled, and then simply reapplies the existing size.
        picWork.Size = New Size(gCamflaData.Size.Width, gCamflaData.Size.Height)
        dispStates()
    End Sub

    '迷彩パターンデータの保存
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        saveCamflaData()
    End Sub

    '画像を保存
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If sfdPicture.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim filename As String = sfdPicture.FileName
        Try
            ' The extension is lowercased, so ".PNG" also matches. Names without a recognised
            ' extension fall back to the dialog's 1-based FilterIndex; for example, "camo" with
            ' filter 2 is saved as PNG under that exact name.
            Dim ext As String = Path.GetExtension(filename).ToLower
            Dim imageFormat As System.Drawing.Imaging.ImageFormat
            If (ext = ".bmp") Then
                imageFormat = System.Drawing.Imaging.ImageFormat.Bmp
            ElseIf (ext = ".png") Then
                imageFormat = System.Drawing.Imaging.ImageFormat.Png
            ElseIf ((ext = ".jpeg") OrElse (ext = ".jpg")) Then
                imageFormat = System.Drawing.Imaging.ImageFormat.Jpeg
            Else
                'ファイル名に拡張子がない場合フィルタで判断
                Select Case sfdPicture.FilterIndex
                    Case 1
                        imageFormat = System.Drawing.Imaging.ImageFormat.Bmp
                    Case 2
                        imageFormat = System.Drawing.Imaging.ImageFormat.Png
                    Case 3
                        imageFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                    Case Else
                        imageFormat = System.Drawing.Imaging.ImageFormat.Bmp
                End Select
            End If
            ' This is reachable only after drawCamfla has created an image and enabled this menu
            ' item.
            picWork.Image.Save(filename, imageFormat)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' End terminates the whole process straight after closing the form.
        Me.Close()
        End
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        MessageBox.Show("迷彩もどき自動生成" & vbCrLf & "Copyright (C) 2002-2003 山田太郎" & vbCrLf & _
                "http://www.camo-tools.example/", "バージョン情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub MenuItemAntialiasing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAntialiasing.Click
        ' Only the checkmark changes here. drawCamfla reads it on the next generation, and the
        ' current image is not redrawn.
        MenuItemAntialiasing.Checked = Not MenuItemAntialiasing.Checked
    End Sub

    Private Sub dispStates()
        ' The status bar and gCamflaData.Size both follow picWork's actual size, so callers resize
        ' picWork before calling this.
        sbInfo.Text = "画像サイズ " & picWork.Width.ToString & " × " & picWork.Height.ToString
        gCamflaData.Size = New Size(picWork.Width, picWork.Height)

    End Sub
End Class
