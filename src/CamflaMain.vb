' Holds the program's shared state, its entry point and the code that moves settings between a
' CamflaData and ListView controls. Main stores the first command-line argument in gCamflaFile and
' runs frmMain. EditCamflaData copies gCamflaData into a frmSetting dialog and, only on OK, writes
' the edited values back through setters that clamp every number into range. UpdateListView
' rebuilds a pattern list by passing each row through a temporary CamflaData, so every row is
' clamped the same way. CamflaDataBinder limits which types deserialization may create.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Module CamflaMain
    ''' <summary>
    ''' Starts as a 100x100 size with density 5, an empty pattern list and BackColor at the default
    ''' Color value. EditCamflaData replaces its contents in place.
    ''' </summary>
    Public gCamflaData As New CamflaData
    ''' <summary>
    ''' Stays empty when the program is started with no argument.
    ''' </summary>
    Public gCamflaFile As String = ""

    <DllImport("user32", SetLastError:=True)> _
    Public Function GetDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32", SetLastError:=True)> _
    Public Function BitBlt(ByVal hDestDC As IntPtr, _
    ByVal x As Int32, _
    ByVal y As Int32, _
    ByVal nWidth As Int32, _
    ByVal nHeight As Int32, _
    ByVal hSrcDC As IntPtr, _
    ByVal xSrc As Int32, _
    ByVal ySrc As Int32, _
    ByVal dwRop As Int32) _
    As Int32
    End Function

    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.DoEvents()
        ' Index 0 is the executable's own path, so a length above 1 means at least one argument
        ' was passed. Only the first is kept: for "app.exe a.cfl b.cfl", gCamflaFile is "a.cfl".
        If Environment.GetCommandLineArgs().Length > 1 Then
            gCamflaFile = Environment.GetCommandLineArgs()(1)
        End If
        Dim fm_main As New frmMain
        Application.Run(fm_main)
    End Sub

    ''' <summary>
    ''' Each row is read back through CamflaPattern, so frequencies are clamped: a cell reading "15"
    ''' is rebuilt as "10", and "-3" as "0". Text that is not an integer, including empty text,
    ''' makes Convert.ToInt32 throw before the list is cleared.
    ''' </summary>
    Public Sub UpdateListView(ByVal listview As ListView)
        Dim i As Integer
        Dim data As New CamflaData
        For i = 0 To listview.Items.Count - 1
            data.Pattern.Add(listview.Items(i).SubItems(0).BackColor, Convert.ToInt32(listview.Items(i).SubItems(1).Text))
        Next i

        ' Clearing waits until every row has been copied into data, because the rebuild needs
        ' those values.
        listview.Items.Clear()
        For i = 0 To data.Pattern.Count - 1
            Dim item As New ListViewItem()
            Dim col As Color = data.Pattern.Item(i).Color

            ' Without this, the item's own style would override the sub-item colours set below.
            item.UseItemStyleForSubItems = False

            Dim sub_item As New ListViewItem.ListViewSubItem
            sub_item.Text = data.Pattern.Item(i).Frequency.ToString
            item.SubItems.Add(sub_item)

            item.SubItems(0).BackColor = col
            ' Builds a six-digit hex code, padding each channel to two digits: R=10, G=255, B=0
            ' gives "0A" + "FF" + "00" = "0AFF00".
            item.Text = Strings.Right("0" + Hex$(col.R), 2) + Strings.Right("0" + Hex$(col.G), 2) + Strings.Right("0" + Hex$(col.B), 2)
            ' GetBrightness is HSL lightness, so pure red (255,0,0) scores 0.5 and gets black
            ' text, while dark colours get white.
            If col.GetBrightness > 0.48 Then
                item.SubItems(0).ForeColor = Color.Black
            Else
                item.SubItems(0).ForeColor = Color.White
            End If
            listview.Items.Add(item)
        Next
        listview.Select()
    End Sub

    ''' <summary>
    ''' Rows are laid out as in UpdateListView: sub-item 0 carries the colour as its BackColor and
    ''' sub-item 1 holds the frequency text. Saving reads that same layout back.
    ''' </summary>
    Public Sub EditCamflaData()
        Dim fm_setting As New frmSetting
        With fm_setting
            .txtWidth.Text = gCamflaData.Size.Width.ToString
            .txtHeight.Text = gCamflaData.Size.Height.ToString
            .txtDensity.Text = gCamflaData.Density.ToString
            .lblShowBackColor.BackColor = gCamflaData.BackColor
            Dim i As Integer
            For i = 0 To gCamflaData.Pattern.Count - 1
                Dim item As New ListViewItem()
                Dim col As Color = gCamflaData.Pattern.Item(i).Color

                item.UseItemStyleForSubItems = False

                Dim sub_item As New ListViewItem.ListViewSubItem
                sub_item.Text = gCamflaData.Pattern.Item(i).Frequency.ToString
                item.SubItems.Add(sub_item)

                item.SubItems(0).BackColor = col
                item.Text = Strings.Right("0" + Hex$(col.R), 2) + Strings.Right("0" + Hex$(col.G), 2) + Strings.Right("0" + Hex$(col.B), 2)
                If col.GetBrightness > 0.48 Then
                    item.SubItems(0).ForeColor = Color.Black
                Else
                    item.SubItems(0).ForeColor = Color.White
                End If
                ' ListView1
                .ListView1.Items.Add(item)
            Next
        End With
        fm_setting.ShowDialog()
        ' Any result other than OK discards the edits and leaves gCamflaData untouched.
        If fm_setting.DialogResult <> Windows.Forms.DialogResult.OK Then
            fm_setting.Dispose()
            Exit Sub
        End If
        With fm_setting
            ' The Size setter clamps each side to 100..2000, so a typed width of 50 is stored as
            ' 100. Empty text reads as 0, so it is clamped the same way.
            gCamflaData.Size = New Size(Val(.txtWidth.Text), _
                                        Val(.txtHeight.Text))
            ' Val returns a Double, so "3.7" is rounded to 4 before the setter clamps it to 1..10.
            ' Empty text gives 0, which becomes 1.
            gCamflaData.Density = Val(.txtDensity.Text)
            gCamflaData.BackColor = .lblShowBackColor.BackColor
            ' Clearing makes the dialog's rows replace the old pattern rather than add to it. If a
            ' frequency cell is not an integer, Convert.ToInt32 throws after this, and only the
            ' rows added before it remain.
            gCamflaData.Pattern.Clear()
            Dim i As Integer
            For i = 0 To .ListView1.Items.Count - 1
                gCamflaData.Pattern.Add(.ListView1.Items(i).SubItems(0).BackColor, Convert.ToInt32(.ListView1.Items(i).SubItems(1).Text))
            Next
        End With
        fm_setting.Dispose()
    End Sub

    ''' <summary>
    ''' Raster operation for BitBlt that copies source pixels to the destination unchanged.
    ''' </summary>
    Public Const SRCCOPY = &HCC0020

    <Serializable()> _
    Public Class CamflaData
        Private _size As System.Drawing.Size
        Private _density As Integer
        Public Property Size() As System.Drawing.Size
            Get
                Return _size
            End Get
            Set(ByVal Value As System.Drawing.Size)
                _size = Value
                ' Each side is clamped on its own: 2500x50 is stored as 2000x100.
                If _size.Width < 100 Then _size.Width = 100
                If _size.Width > 2000 Then _size.Width = 2000
                If _size.Height < 100 Then _size.Height = 100
                If _size.Height > 2000 Then _size.Height = 2000
            End Set
        End Property

        Public Property Density() As Integer
            Get
                Return _density
            End Get
            Set(ByVal Value As Integer)
                _density = Value
                If _density < 1 Then _density = 1
                If _density > 10 Then _density = 10
            End Set
        End Property

        <Serializable()> _
        Public Class CamflaPattern
            Public Color As Color
            Private _frequency As Integer
            Public Property Frequency() As Integer
                Get
                    Return _frequency
                End Get
                Set(ByVal Value As Integer)
                    ' Both constructors assign through this setter, so New(c, 25) stores 10.
                    If Value < 0 Then
                        Value = 0
                    End If
                    If Value > 10 Then
                        Value = 10
                    End If
                    _frequency = Value
                End Set
            End Property
            ''' <summary>
            ''' Defaults to white at the highest frequency.
            ''' </summary>
            Public Sub New()
                Me.Color = Color.White
                Me.Frequency = 10
            End Sub
            Public Sub New(ByVal color As Color, ByVal frequency As Integer)
                Me.Color = color
                Me.Frequency = frequency
            End Sub
        End Class

        <Serializable()> _
        Public Class CamflaPatternCollection
            Inherits ArrayList
            Public Sub New()
                MyBase.New()
            End Sub
            Public Overloads Function Add(ByVal pattern As CamflaPattern) As Integer
                Return MyBase.Add(pattern)
            End Function
            Public Overloads Function Add(ByVal color As Color, ByVal frequency As Integer) As Integer
                Dim pattern As New CamflaPattern(color, frequency)
                Return MyBase.Add(pattern)
            End Function
            Default Public Shadows Property Item(ByVal index As Integer) As CamflaPattern
                Get
                    Return CType(MyBase.Item(index), CamflaPattern)
                End Get

                Set(ByVal Value As CamflaPattern)
                    MyBase.Item(index) = Value
                End Set
            End Property
        End Class

        Public Pattern As New CamflaPatternCollection
        Public BackColor As Color
        Public Sub New()
            ' Assigning through the setters keeps the defaults inside their ranges.
            Me.Size = New Size(100, 100)
            Me.Density = 5
        End Sub

    End Class

    ''' <summary>
    ''' Lets BinaryFormatter build only the types a CamflaData is made of, so a settings file
    ''' cannot make it create any other object.
    ''' </summary>
    Public Class CamflaDataBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' Matching uses only the full type name and ignores assemblyName, so "System.Drawing.Size"
        ''' resolves from any assembly. Any name outside the list throws, which stops
        ''' deserialization.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim t As Type
            For Each t In New Type() {GetType(CamflaData), GetType(CamflaData.CamflaPattern), _
                                      GetType(CamflaData.CamflaPatternCollection), GetType(Size), GetType(Color)}
                If t.FullName = typeName Then Return t
            Next
            Throw New System.Runtime.Serialization.SerializationException("A settings file cannot hold " & typeName)
        End Function
    End Class
End Module
