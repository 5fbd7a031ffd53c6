''' <summary>The rules that the jobs rest on: the data's ranges, the pattern list and the setting dialog's rows.</summary>
Public Class RuleTests

    <Fact>
    Public Sub CamflaDataKeepsSizeDensityAndFrequencyInRange()
        Dim data As New CamflaData
        ' Each side clamps on its own to 100 to 2000, so 50 becomes 100 and 2500 becomes 2000. In
        ' the next step 2001 becomes 2000 and 99 becomes 100.
        data.Size = New Size(50, 2500)
        Assert.Equal(New Size(100, 2000), data.Size)
        data.Size = New Size(2001, 99)
        Assert.Equal(New Size(2000, 100), data.Size)
        ' Density clamps to 1 to 10, so 0 becomes 1 and 11 becomes 10.
        data.Density = 0
        Assert.Equal(1, data.Density)
        data.Density = 11
        Assert.Equal(10, data.Density)
        ' Add clamps frequency to 0 to 10, and a repeated colour is kept as its own row.
        data.Pattern.Add(Color.Red, -3)
        data.Pattern.Add(Color.Red, 15)
        Assert.Equal({"FF0000 0", "FF0000 10"}, Rows(data))
    End Sub

    <Fact>
    Public Sub UpdateListViewShowsHexWithReadableTextAndClampedFrequency()
        Dim list As New ListView
        ' Each row carries its colour as subitem 0's background and an out-of-range frequency as
        ' text.
        For Each row As Object() In {New Object() {Color.FromArgb(10, 11, 12), "-2"}, New Object() {Color.FromArgb(250, 240, 230), "15"}}
            Dim item As New ListViewItem("")
            item.SubItems.Add(CStr(row(1)))
            item.SubItems(0).BackColor = CType(row(0), Color)
            list.Items.Add(item)
        Next
        ' UpdateListView rewrites each row's text as the RRGGBB of its background and clamps the
        ' frequency text. It sets white text on the dark row and black on the light one, and keeps
        ' the background.
        UpdateListView(list)
        Assert.Equal({"0A0B0C", "FAF0E6"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal({"0", "10"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
        Assert.Equal(Color.White, list.Items(0).SubItems(0).ForeColor)
        Assert.Equal(Color.Black, list.Items(1).SubItems(0).ForeColor)
        Assert.Equal(Color.FromArgb(250, 240, 230), list.Items(1).SubItems(0).BackColor)
    End Sub

    <Fact>
    Public Sub SettingRowsAddAndRemoveMoveTheSelection()
        Using fm_setting As New frmSetting
            ' The form is shown so its buttons can be clicked, since PerformClick acts only on a
            ' button that can be selected.
            fm_setting.Show()
            fm_setting.btnAdd.PerformClick()
            Dim added As ListViewItem = fm_setting.ListView1.Items(0)
            Assert.Equal({"FFFFFF", "10"}, {added.Text, added.SubItems(1).Text})
            Assert.Equal(Color.White, added.SubItems(0).BackColor)

            fm_setting.ListView1.Items.Clear()
            fm_setting.ListView1.Items.AddRange({New ListViewItem({"111111", "1"}), New ListViewItem({"222222", "2"}), New ListViewItem({"333333", "3"})})
            fm_setting.ListView1.Items(1).Selected = True
            ' Removing the middle row selects the row that took its index (333333). Removing that
            ' last row selects the one now before it (111111).
            fm_setting.btnRemove.PerformClick()
            Assert.Equal("333333", fm_setting.ListView1.SelectedItems(0).Text)
            fm_setting.btnRemove.PerformClick()
            Assert.Equal("111111", fm_setting.ListView1.SelectedItems(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SettingFrequencyIsClampedAndNumberBoxesTakeDigitsOnly()
        Using fm_setting As New frmSetting
            fm_setting.Show()
            fm_setting.btnAdd.PerformClick()
            ' This selects the row, types into txtFreq and moves focus away, so the value is
            ' applied on leaving. It returns the row's frequency text.
            Dim typed = Function(text As String) As String
                            fm_setting.ListView1.Items(0).Selected = True
                            fm_setting.txtFreq.Focus()
                            fm_setting.txtFreq.Text = text
                            fm_setting.txtWidth.Focus()
                            Return fm_setting.ListView1.Items(0).SubItems(1).Text
                        End Function
            ' 4 stays 4, 15 clamps to 10, and an empty box gives 10.
            Assert.Equal({"4", "10", "4", "10"}, {typed("4"), typed("15"), typed("4"), typed("")})

            ' OnKeyPress is protected, so reflection raises KeyPress as typing would.
            Dim onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each box As TextBox In {fm_setting.txtWidth, fm_setting.txtHeight, fm_setting.txtDensity, fm_setting.txtFreq}
                For Each key As Char In "7a" & ChrW(8)
                    Dim e As New KeyPressEventArgs(key)
                    onKeyPress.Invoke(box, New Object() {e})
                    ' Only the letter is rejected. Digits and backspace (char 8) pass through.
                    Assert.Equal(key = "a"c, e.Handled)
                Next
            Next
        End Using
    End Sub

End Class
