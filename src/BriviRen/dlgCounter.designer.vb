Namespace BriviRen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCounter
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCounterName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboCategoryType = New System.Windows.Forms.ComboBox()
        Me.grUserCounter = New System.Windows.Forms.GroupBox()
        Me.btnRefalence = New System.Windows.Forms.Button()
        Me.txtUserMaxValue = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboUserMaxValueFlag = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUserCounter = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkUseCounter = New System.Windows.Forms.CheckBox()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.cboDrawSpeed = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboCounterType = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grText = New System.Windows.Forms.GroupBox()
        Me.clrFontColor = New GarvoZo.ColorSelect()
        Me.btnAll = New System.Windows.Forms.Button()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.txtCounterText = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.chkZeroSuppress = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grUserCounter.SuspendLayout()
        Me.grText.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(289, 316)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 7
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "カウンタ名："
        '
        'txtCounterName
        '
        Me.txtCounterName.Location = New System.Drawing.Point(93, 6)
        Me.txtCounterName.Name = "txtCounterName"
        Me.txtCounterName.Size = New System.Drawing.Size(343, 19)
        Me.txtCounterName.TabIndex = 0
        Me.txtCounterName.Text = "カウンタ１"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "カテゴリタイプ："
        '
        'cboCategoryType
        '
        Me.cboCategoryType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategoryType.FormattingEnabled = True
        Me.cboCategoryType.Location = New System.Drawing.Point(93, 31)
        Me.cboCategoryType.Name = "cboCategoryType"
        Me.cboCategoryType.Size = New System.Drawing.Size(257, 20)
        Me.cboCategoryType.TabIndex = 1
        '
        'grUserCounter
        '
        Me.grUserCounter.Controls.Add(Me.btnRefalence)
        Me.grUserCounter.Controls.Add(Me.txtUserMaxValue)
        Me.grUserCounter.Controls.Add(Me.Label5)
        Me.grUserCounter.Controls.Add(Me.cboUserMaxValueFlag)
        Me.grUserCounter.Controls.Add(Me.Label4)
        Me.grUserCounter.Controls.Add(Me.txtUserCounter)
        Me.grUserCounter.Controls.Add(Me.Label3)
        Me.grUserCounter.Location = New System.Drawing.Point(14, 109)
        Me.grUserCounter.Name = "grUserCounter"
        Me.grUserCounter.Size = New System.Drawing.Size(422, 81)
        Me.grUserCounter.TabIndex = 4
        Me.grUserCounter.TabStop = False
        Me.grUserCounter.Text = "ユーザ設定カウンタ"
        '
        'btnRefalence
        '
        Me.btnRefalence.Location = New System.Drawing.Point(370, 20)
        Me.btnRefalence.Name = "btnRefalence"
        Me.btnRefalence.Size = New System.Drawing.Size(46, 23)
        Me.btnRefalence.TabIndex = 1
        Me.btnRefalence.Text = "参照"
        Me.btnRefalence.UseVisualStyleBackColor = True
        '
        'txtUserMaxValue
        '
        Me.txtUserMaxValue.Location = New System.Drawing.Point(297, 53)
        Me.txtUserMaxValue.Name = "txtUserMaxValue"
        Me.txtUserMaxValue.Size = New System.Drawing.Size(67, 19)
        Me.txtUserMaxValue.TabIndex = 3
        Me.txtUserMaxValue.Text = "99999"
        Me.txtUserMaxValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(244, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "最大値："
        '
        'cboUserMaxValueFlag
        '
        Me.cboUserMaxValueFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUserMaxValueFlag.FormattingEnabled = True
        Me.cboUserMaxValueFlag.Location = New System.Drawing.Point(123, 50)
        Me.cboUserMaxValueFlag.Name = "cboUserMaxValueFlag"
        Me.cboUserMaxValueFlag.Size = New System.Drawing.Size(111, 20)
        Me.cboUserMaxValueFlag.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "最大値の設定方法："
        '
        'txtUserCounter
        '
        Me.txtUserCounter.Location = New System.Drawing.Point(79, 22)
        Me.txtUserCounter.Name = "txtUserCounter"
        Me.txtUserCounter.Size = New System.Drawing.Size(290, 19)
        Me.txtUserCounter.TabIndex = 0
        Me.txtUserCounter.Text = "カウンタ１"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "カウンタ："
        '
        'chkUseCounter
        '
        Me.chkUseCounter.AutoSize = True
        Me.chkUseCounter.Location = New System.Drawing.Point(325, 85)
        Me.chkUseCounter.Name = "chkUseCounter"
        Me.chkUseCounter.Size = New System.Drawing.Size(111, 16)
        Me.chkUseCounter.TabIndex = 3
        Me.chkUseCounter.Text = "カウンタを表示する"
        Me.chkUseCounter.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.ImageIndex = 0
        Me.btnBack.Location = New System.Drawing.Point(14, 320)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(41, 23)
        Me.btnBack.TabIndex = 5
        Me.btnBack.Text = "< 前"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(55, 320)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(40, 23)
        Me.btnNext.TabIndex = 6
        Me.btnNext.Text = "次 >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.Location = New System.Drawing.Point(101, 328)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(35, 12)
        Me.lblPage.TabIndex = 9
        Me.lblPage.Text = "99/99"
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboDrawSpeed
        '
        Me.cboDrawSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrawSpeed.FormattingEnabled = True
        Me.cboDrawSpeed.Location = New System.Drawing.Point(93, 83)
        Me.cboDrawSpeed.Name = "cboDrawSpeed"
        Me.cboDrawSpeed.Size = New System.Drawing.Size(155, 20)
        Me.cboDrawSpeed.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "描画速度："
        '
        'cboCounterType
        '
        Me.cboCounterType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCounterType.FormattingEnabled = True
        Me.cboCounterType.Location = New System.Drawing.Point(93, 57)
        Me.cboCounterType.Name = "cboCounterType"
        Me.cboCounterType.Size = New System.Drawing.Size(343, 20)
        Me.cboCounterType.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "カウンタタイプ："
        '
        'grText
        '
        Me.grText.Controls.Add(Me.clrFontColor)
        Me.grText.Controls.Add(Me.btnAll)
        Me.grText.Controls.Add(Me.lblFontSize)
        Me.grText.Controls.Add(Me.lblFontName)
        Me.grText.Controls.Add(Me.lblFont)
        Me.grText.Controls.Add(Me.btnFont)
        Me.grText.Controls.Add(Me.txtCounterText)
        Me.grText.Controls.Add(Me.Label10)
        Me.grText.Location = New System.Drawing.Point(14, 196)
        Me.grText.Name = "grText"
        Me.grText.Size = New System.Drawing.Size(422, 110)
        Me.grText.TabIndex = 13
        Me.grText.TabStop = False
        Me.grText.Text = "テキスト設定"
        '
        'clrFontColor
        '
        Me.clrFontColor.Location = New System.Drawing.Point(12, 81)
        Me.clrFontColor.Name = "clrFontColor"
        Me.clrFontColor.SelectColor = System.Drawing.Color.White
        Me.clrFontColor.Size = New System.Drawing.Size(154, 19)
        Me.clrFontColor.TabIndex = 15
        '
        'btnAll
        '
        Me.btnAll.Location = New System.Drawing.Point(179, 77)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(65, 23)
        Me.btnAll.TabIndex = 10
        Me.btnAll.Text = "全て"
        Me.btnAll.UseVisualStyleBackColor = True
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(183, 53)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(27, 12)
        Me.lblFontSize.TabIndex = 9
        Me.lblFontSize.Text = "10pt"
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Location = New System.Drawing.Point(87, 53)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(67, 12)
        Me.lblFontName.TabIndex = 8
        Me.lblFontName.Text = "ＭＳ　ゴシック"
        '
        'lblFont
        '
        Me.lblFont.BackColor = System.Drawing.Color.White
        Me.lblFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFont.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFont.Location = New System.Drawing.Point(255, 48)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(160, 52)
        Me.lblFont.TabIndex = 6
        Me.lblFont.Text = "Aaあアァ9"
        Me.lblFont.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFont
        '
        Me.btnFont.Location = New System.Drawing.Point(12, 47)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(71, 23)
        Me.btnFont.TabIndex = 1
        Me.btnFont.Text = "フォント"
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'txtCounterText
        '
        Me.txtCounterText.Location = New System.Drawing.Point(79, 22)
        Me.txtCounterText.Name = "txtCounterText"
        Me.txtCounterText.Size = New System.Drawing.Size(337, 19)
        Me.txtCounterText.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "テキスト："
        '
        'chkZeroSuppress
        '
        Me.chkZeroSuppress.AutoSize = True
        Me.chkZeroSuppress.Location = New System.Drawing.Point(356, 33)
        Me.chkZeroSuppress.Name = "chkZeroSuppress"
        Me.chkZeroSuppress.Size = New System.Drawing.Size(80, 16)
        Me.chkZeroSuppress.TabIndex = 14
        Me.chkZeroSuppress.Text = "ゼロサプレス"
        Me.chkZeroSuppress.UseVisualStyleBackColor = True
        '
        'dlgCounter
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(447, 354)
        Me.Controls.Add(Me.chkZeroSuppress)
        Me.Controls.Add(Me.grText)
        Me.Controls.Add(Me.cboCounterType)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboDrawSpeed)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.chkUseCounter)
        Me.Controls.Add(Me.grUserCounter)
        Me.Controls.Add(Me.cboCategoryType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCounterName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCounter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "カウンタの設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grUserCounter.ResumeLayout(False)
        Me.grUserCounter.PerformLayout()
        Me.grText.ResumeLayout(False)
        Me.grText.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCounterName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboCategoryType As System.Windows.Forms.ComboBox
    Friend WithEvents grUserCounter As System.Windows.Forms.GroupBox
    Friend WithEvents txtUserMaxValue As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboUserMaxValueFlag As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUserCounter As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRefalence As System.Windows.Forms.Button
    Friend WithEvents chkUseCounter As System.Windows.Forms.CheckBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents cboDrawSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboCounterType As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grText As System.Windows.Forms.GroupBox
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents txtCounterText As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents lblFontName As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents btnAll As System.Windows.Forms.Button
    Friend WithEvents chkZeroSuppress As System.Windows.Forms.CheckBox
    Friend WithEvents clrFontColor As GarvoZo.ColorSelect

End Class
End Namespace
