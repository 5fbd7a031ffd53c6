' Lets the user edit a list of colours, each paired with a frequency from 0 to 10, and pick a
' separate background colour, then closes with OK or Cancel for whoever opened the form. Each
' ListView row holds the colour as six hex digits in its first column, painted in that colour, and
' the frequency as text in its second column. Selecting a row loads its values into the editing
' controls. Picking a colour or leaving the frequency box writes the value back to the selected
' row only.
Option Strict Off
Option Explicit On
Public Class frmSetting

    Private Sub btnSelectColor_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles btnSelectColor.Click

        ' A cancelled dialog leaves the preview label and every row unchanged.
        If Me.ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        Dim showColor As Color = ColorDialog1.Color
        lblShowColor.BackColor = ColorDialog1.Color

        ' The preview label updates even with no row selected, but no row is recoloured.
        If Not Me.ListView1.SelectedItems.Count > 0 Then
            Return
        End If

        With Me.ListView1.SelectedItems(0)
            .SubItems(0).BackColor = ColorDialog1.Color
            ' Builds RRGGBB with two hex digits per channel; for example, R=255, G=8, B=0 becomes
            ' "FF" & "08" & "00", giving "FF0800".
            .Text = Strings.Right("0" & Hex(showColor.R), 2) & _
                        Strings.Right("0" & Hex(showColor.G), 2) & _
                        Strings.Right("0" & Hex(showColor.B), 2)


            'http://msdn.microsoft.com/ja-jp/library/system.drawing.color.getbrightness(VS.71).aspx
            If showColor.GetBrightness > 0.48 Then
                .SubItems(0).ForeColor = Color.Black
            Else
                .SubItems(0).ForeColor = Color.White
            End If
        End With


    End Sub

    Private Sub btnSelectBackColor_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles btnSelectBackColor.Click

        If Me.ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        Me.lblShowBackColor.BackColor = ColorDialog1.Color


    End Sub


    Private Sub btnAdd_Click(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim i As Integer = Me.ListView1.Items.Count
        Dim lvi As New ListViewItem

        ' Turning off UseItemStyleForSubItems lets the first column carry its own colours. New
        ' rows start as white with frequency 10.
        With lvi
            .BackColor = Color.White
            .Text = "FFFFFF"
            .ForeColor = Color.Black
            .UseItemStyleForSubItems = False
            .SubItems.Add("10")
        End With

        Me.ListView1.Items.Insert(i, lvi)

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles ListView1.SelectedIndexChanged

        ' Deselecting returns early, so the colour button and frequency box stay enabled.
        If Me.ListView1.SelectedItems.Count <= 0 Then
            Return
        End If
        Me.btnSelectColor.Enabled = True
        Me.txtFreq.Enabled = True

        With Me.ListView1.SelectedItems(0)
            Me.lblShowColor.BackColor = .BackColor
            Me.txtFreq.Text = .SubItems(1).Text
        End With

    End Sub

    Private Sub txtFreq_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFreq.TextChanged

    End Sub

    Private Sub txtFreq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles txtFreq.LostFocus
        Dim i As Integer

        ' Limits the value to 0..10; for example, "25" becomes 10. Text that will not convert,
        ' such as an empty box, also becomes 10.
        Try
            i = Convert.ToInt32(Me.txtFreq.Text)
            If i < 0 Then
                i = 0
            End If
            If i > 10 Then
                i = 10
            End If

        Catch
            i = 10
        End Try

        If Me.ListView1.SelectedItems.Count <= 0 Then
            Return
        End If

        Me.ListView1.SelectedItems(0).SubItems(1).Text = i.ToString

        ' After each frequency edit, the whole list is passed to CamflaMain.UpdateListView.
        CamflaMain.UpdateListView(Me.ListView1)

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles btnRemove.Click

        If Not Me.ListView1.SelectedItems.Count > 0 Then
            Return
        End If

        Dim i As Integer

        ' When the last row is removed, the row above it gets selected. Otherwise the same index
        ' is selected, which is now the next row. With three rows, removing index 2 selects 1, and
        ' removing index 0 selects the former index 1. Removing the only row gives -1, so nothing
        ' is selected.
        If Me.ListView1.Items.Count = Me.ListView1.SelectedItems(0).Index + 1 Then
            i = Me.ListView1.SelectedItems(0).Index - 1
        Else
            i = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.SelectedItems(0).Remove()
        If i >= 0 Then
            Me.ListView1.Items(i).Selected = True
        End If

        ' Gives the list focus again so the new selection shows.
        Me.ListView1.Select()
    End Sub


    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWidth.KeyPress, txtHeight.KeyPress, txtDensity.KeyPress, txtFreq.KeyPress

        ' Blocks every key except digits and control keys such as Backspace.
        If Not Char.IsNumber(e.KeyChar) And _
            Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles btnOK.Click

        ' Setting DialogResult lets the code that showed this form tell OK from Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
