Option Strict Off
Option Explicit On
Partial Class frmSetting
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"
    Public Sub New()
        MyBase.New()

        'このフォームは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblM As System.Windows.Forms.Label
    Friend WithEvents lblPicSize As System.Windows.Forms.Label
    Friend WithEvents lblDensity As System.Windows.Forms.Label
    Friend WithEvents lblBar As System.Windows.Forms.Label
    Friend WithEvents lblBackColor As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblShowBackColor As System.Windows.Forms.Label
    Friend WithEvents btnSelectBackColor As System.Windows.Forms.Button
    Friend WithEvents txtDensity As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents lblShowColor As System.Windows.Forms.Label
    Friend WithEvents btnSelectColor As System.Windows.Forms.Button
    Friend WithEvents txtFreq As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.lblM = New System.Windows.Forms.Label
        Me.lblPicSize = New System.Windows.Forms.Label
        Me.lblDensity = New System.Windows.Forms.Label
        Me.txtDensity = New System.Windows.Forms.TextBox
        Me.lblBar = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblBackColor = New System.Windows.Forms.Label
        Me.lblShowBackColor = New System.Windows.Forms.Label
        Me.btnSelectBackColor = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblColor = New System.Windows.Forms.Label
        Me.lblFreq = New System.Windows.Forms.Label
        Me.lblShowColor = New System.Windows.Forms.Label
        Me.btnSelectColor = New System.Windows.Forms.Button
        Me.txtFreq = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ListView1.Location = New System.Drawing.Point(24, 160)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(200, 176)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 5
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "色"
        Me.ColumnHeader1.Width = 105
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "出現度数"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 70
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(24, 352)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "追加"
        '
        'btnRemove
        '
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemove.Location = New System.Drawing.Point(112, 352)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnRemove.TabIndex = 7
        Me.btnRemove.Text = "削除"
        '
        'txtWidth
        '
        Me.txtWidth.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWidth.Location = New System.Drawing.Point(112, 24)
        Me.txtWidth.MaxLength = 4
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(48, 22)
        Me.txtWidth.TabIndex = 0
        Me.txtWidth.Text = "0"
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHeight
        '
        Me.txtHeight.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHeight.Location = New System.Drawing.Point(192, 24)
        Me.txtHeight.MaxLength = 4
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(48, 22)
        Me.txtHeight.TabIndex = 1
        Me.txtHeight.Text = "0"
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblM
        '
        Me.lblM.AutoSize = True
        Me.lblM.Location = New System.Drawing.Point(167, 29)
        Me.lblM.Name = "lblM"
        Me.lblM.Size = New System.Drawing.Size(18, 16)
        Me.lblM.TabIndex = 13
        Me.lblM.Text = "×"
        '
        'lblPicSize
        '
        Me.lblPicSize.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPicSize.Location = New System.Drawing.Point(24, 27)
        Me.lblPicSize.Name = "lblPicSize"
        Me.lblPicSize.Size = New System.Drawing.Size(64, 16)
        Me.lblPicSize.TabIndex = 14
        Me.lblPicSize.Text = "画像サイズ"
        '
        'lblDensity
        '
        Me.lblDensity.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDensity.Location = New System.Drawing.Point(24, 61)
        Me.lblDensity.Name = "lblDensity"
        Me.lblDensity.Size = New System.Drawing.Size(72, 16)
        Me.lblDensity.TabIndex = 15
        Me.lblDensity.Text = "模様の密度"
        '
        'txtDensity
        '
        Me.txtDensity.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDensity.Location = New System.Drawing.Point(112, 58)
        Me.txtDensity.MaxLength = 2
        Me.txtDensity.Name = "txtDensity"
        Me.txtDensity.Size = New System.Drawing.Size(48, 22)
        Me.txtDensity.TabIndex = 2
        Me.txtDensity.Text = "0"
        Me.txtDensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBar
        '
        Me.lblBar.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblBar.Location = New System.Drawing.Point(24, 392)
        Me.lblBar.Name = "lblBar"
        Me.lblBar.Size = New System.Drawing.Size(440, 1)
        Me.lblBar.TabIndex = 17
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(272, 408)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(376, 408)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "キャンセル"
        '
        'lblBackColor
        '
        Me.lblBackColor.AutoSize = True
        Me.lblBackColor.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBackColor.Location = New System.Drawing.Point(24, 95)
        Me.lblBackColor.Name = "lblBackColor"
        Me.lblBackColor.Size = New System.Drawing.Size(45, 16)
        Me.lblBackColor.TabIndex = 22
        Me.lblBackColor.Text = "背景色"
        '
        'lblShowBackColor
        '
        Me.lblShowBackColor.BackColor = System.Drawing.Color.White
        Me.lblShowBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShowBackColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblShowBackColor.Location = New System.Drawing.Point(112, 89)
        Me.lblShowBackColor.Name = "lblShowBackColor"
        Me.lblShowBackColor.Size = New System.Drawing.Size(48, 24)
        Me.lblShowBackColor.TabIndex = 3
        '
        'btnSelectBackColor
        '
        Me.btnSelectBackColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelectBackColor.Location = New System.Drawing.Point(176, 89)
        Me.btnSelectBackColor.Name = "btnSelectBackColor"
        Me.btnSelectBackColor.Size = New System.Drawing.Size(48, 24)
        Me.btnSelectBackColor.TabIndex = 4
        Me.btnSelectBackColor.Text = "選択"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(176, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "（1～10）"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblColor)
        Me.GroupBox1.Controls.Add(Me.lblFreq)
        Me.GroupBox1.Controls.Add(Me.lblShowColor)
        Me.GroupBox1.Controls.Add(Me.btnSelectColor)
        Me.GroupBox1.Controls.Add(Me.txtFreq)
        Me.GroupBox1.Location = New System.Drawing.Point(232, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 184)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(160, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "（0～10）"
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColor.Location = New System.Drawing.Point(16, 28)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(18, 16)
        Me.lblColor.TabIndex = 20
        Me.lblColor.Text = "色"
        '
        'lblFreq
        '
        Me.lblFreq.AutoSize = True
        Me.lblFreq.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFreq.Location = New System.Drawing.Point(16, 67)
        Me.lblFreq.Name = "lblFreq"
        Me.lblFreq.Size = New System.Drawing.Size(58, 16)
        Me.lblFreq.TabIndex = 19
        Me.lblFreq.Text = "出現度数"
        '
        'lblShowColor
        '
        Me.lblShowColor.BackColor = System.Drawing.Color.White
        Me.lblShowColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShowColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblShowColor.Location = New System.Drawing.Point(96, 24)
        Me.lblShowColor.Name = "lblShowColor"
        Me.lblShowColor.Size = New System.Drawing.Size(48, 24)
        Me.lblShowColor.TabIndex = 0
        '
        'btnSelectColor
        '
        Me.btnSelectColor.Enabled = False
        Me.btnSelectColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelectColor.Location = New System.Drawing.Point(160, 24)
        Me.btnSelectColor.Name = "btnSelectColor"
        Me.btnSelectColor.Size = New System.Drawing.Size(48, 24)
        Me.btnSelectColor.TabIndex = 1
        Me.btnSelectColor.Text = "選択"
        '
        'txtFreq
        '
        Me.txtFreq.Enabled = False
        Me.txtFreq.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFreq.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFreq.Location = New System.Drawing.Point(96, 64)
        Me.txtFreq.MaxLength = 2
        Me.txtFreq.Name = "txtFreq"
        Me.txtFreq.Size = New System.Drawing.Size(48, 22)
        Me.txtFreq.TabIndex = 2
        Me.txtFreq.Text = "0"
        Me.txtFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "模様"
        '
        'frmSetting
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(488, 448)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblBackColor)
        Me.Controls.Add(Me.lblShowBackColor)
        Me.Controls.Add(Me.btnSelectBackColor)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblBar)
        Me.Controls.Add(Me.txtDensity)
        Me.Controls.Add(Me.lblDensity)
        Me.Controls.Add(Me.lblPicSize)
        Me.Controls.Add(Me.lblM)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.ShowInTaskbar = False
        Me.Text = "設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
