Namespace BriviRen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"XXXXXXXXXX", "XXXXXXXXXX", "表示", "XXXX", "XXXXX", "XXXXX"}, -1)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.updFrameNumber = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstCounter = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnReadStyle = New System.Windows.Forms.Button
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.chkDrawClear = New System.Windows.Forms.CheckBox
        Me.chkTaskTrayIcon = New System.Windows.Forms.CheckBox
        Me.updZoom = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblSize = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblMemo = New System.Windows.Forms.Label
        Me.lblMonitorName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.updFrameNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(365, 290)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'updFrameNumber
        '
        Me.updFrameNumber.Location = New System.Drawing.Point(93, 90)
        Me.updFrameNumber.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.updFrameNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updFrameNumber.Name = "updFrameNumber"
        Me.updFrameNumber.Size = New System.Drawing.Size(41, 19)
        Me.updFrameNumber.TabIndex = 0
        Me.updFrameNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.updFrameNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(139, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "ｺﾏ / 秒"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "フレーム数："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstCounter
        '
        Me.lstCounter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCounter.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader6, Me.ColumnHeader2, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lstCounter.FullRowSelect = True
        Me.lstCounter.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.lstCounter.Location = New System.Drawing.Point(7, 140)
        Me.lstCounter.MultiSelect = False
        Me.lstCounter.Name = "lstCounter"
        Me.lstCounter.Size = New System.Drawing.Size(501, 141)
        Me.lstCounter.TabIndex = 1
        Me.lstCounter.UseCompatibleStateImageBehavior = False
        Me.lstCounter.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "名称"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "表示"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "カテゴリ"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "タイプ"
        Me.ColumnHeader4.Width = 120
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "表示速度"
        Me.ColumnHeader5.Width = 70
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(7, 287)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(67, 21)
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.Text = "編集"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnReadStyle
        '
        Me.btnReadStyle.Location = New System.Drawing.Point(414, 5)
        Me.btnReadStyle.Name = "btnReadStyle"
        Me.btnReadStyle.Size = New System.Drawing.Size(97, 21)
        Me.btnReadStyle.TabIndex = 4
        Me.btnReadStyle.Text = "スタイルの読込"
        Me.btnReadStyle.UseVisualStyleBackColor = True
        '
        'dlgOpen
        '
        Me.dlgOpen.FileName = "OpenFileDialog1"
        '
        'chkDrawClear
        '
        Me.chkDrawClear.AutoSize = True
        Me.chkDrawClear.Location = New System.Drawing.Point(324, 117)
        Me.chkDrawClear.Name = "chkDrawClear"
        Me.chkDrawClear.Size = New System.Drawing.Size(164, 16)
        Me.chkDrawClear.TabIndex = 16
        Me.chkDrawClear.Text = "透過部分が透過されていない"
        Me.chkDrawClear.UseVisualStyleBackColor = True
        '
        'chkTaskTrayIcon
        '
        Me.chkTaskTrayIcon.AutoSize = True
        Me.chkTaskTrayIcon.Location = New System.Drawing.Point(324, 90)
        Me.chkTaskTrayIcon.Name = "chkTaskTrayIcon"
        Me.chkTaskTrayIcon.Size = New System.Drawing.Size(171, 16)
        Me.chkTaskTrayIcon.TabIndex = 17
        Me.chkTaskTrayIcon.Text = "タスクトレイにアイコンを表示する"
        Me.chkTaskTrayIcon.UseVisualStyleBackColor = True
        '
        'updZoom
        '
        Me.updZoom.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.updZoom.Location = New System.Drawing.Point(93, 115)
        Me.updZoom.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.updZoom.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.updZoom.Name = "updZoom"
        Me.updZoom.Size = New System.Drawing.Size(41, 19)
        Me.updZoom.TabIndex = 19
        Me.updZoom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.updZoom.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(139, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "%"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 15)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "拡大率："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSize
        '
        Me.lblSize.Location = New System.Drawing.Point(156, 119)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(162, 18)
        Me.lblSize.TabIndex = 22
        Me.lblSize.Text = "(W:999 × H:999)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblMemo)
        Me.GroupBox1.Controls.Add(Me.lblMonitorName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(401, 79)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "モニタ情報"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "説明："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMemo
        '
        Me.lblMemo.Location = New System.Drawing.Point(74, 31)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(309, 45)
        Me.lblMemo.TabIndex = 21
        Me.lblMemo.Text = "XXXXXXXX"
        '
        'lblMonitorName
        '
        Me.lblMonitorName.AutoSize = True
        Me.lblMonitorName.Location = New System.Drawing.Point(74, 15)
        Me.lblMonitorName.Name = "lblMonitorName"
        Me.lblMonitorName.Size = New System.Drawing.Size(61, 12)
        Me.lblMonitorName.TabIndex = 20
        Me.lblMonitorName.Text = "XXXXXXXX"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 14)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "モニタ名："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgSetting
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(523, 328)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.updZoom)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkTaskTrayIcon)
        Me.Controls.Add(Me.chkDrawClear)
        Me.Controls.Add(Me.btnReadStyle)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.lstCounter)
        Me.Controls.Add(Me.updFrameNumber)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.updFrameNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents updFrameNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstCounter As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnReadStyle As System.Windows.Forms.Button
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkDrawClear As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkTaskTrayIcon As System.Windows.Forms.CheckBox
    Friend WithEvents updZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents lblMonitorName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
End Namespace
