Namespace GarvoZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPdhCounter
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblPfObject = New System.Windows.Forms.Label()
        Me.cboPfObject = New System.Windows.Forms.ComboBox()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.lstPfCounter = New System.Windows.Forms.ListBox()
        Me.lstPhInstance = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(395, 313)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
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
        'lblPfObject
        '
        Me.lblPfObject.AutoSize = True
        Me.lblPfObject.Location = New System.Drawing.Point(10, 13)
        Me.lblPfObject.Name = "lblPfObject"
        Me.lblPfObject.Size = New System.Drawing.Size(119, 12)
        Me.lblPfObject.TabIndex = 1
        Me.lblPfObject.Text = "パフォーマンスオブジェクト"
        '
        'cboPfObject
        '
        Me.cboPfObject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPfObject.FormattingEnabled = True
        Me.cboPfObject.Location = New System.Drawing.Point(12, 28)
        Me.cboPfObject.Name = "cboPfObject"
        Me.cboPfObject.Size = New System.Drawing.Size(260, 20)
        Me.cboPfObject.Sorted = True
        Me.cboPfObject.TabIndex = 2
        '
        'lblCounter
        '
        Me.lblCounter.AutoSize = True
        Me.lblCounter.Location = New System.Drawing.Point(10, 58)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(40, 12)
        Me.lblCounter.TabIndex = 3
        Me.lblCounter.Text = "カウンタ"
        '
        'lstPfCounter
        '
        Me.lstPfCounter.FormattingEnabled = True
        Me.lstPfCounter.ItemHeight = 12
        Me.lstPfCounter.Location = New System.Drawing.Point(12, 73)
        Me.lstPfCounter.Name = "lstPfCounter"
        Me.lstPfCounter.Size = New System.Drawing.Size(260, 136)
        Me.lstPfCounter.Sorted = True
        Me.lstPfCounter.TabIndex = 4
        '
        'lstPhInstance
        '
        Me.lstPhInstance.FormattingEnabled = True
        Me.lstPhInstance.ItemHeight = 12
        Me.lstPhInstance.Location = New System.Drawing.Point(278, 73)
        Me.lstPhInstance.Name = "lstPhInstance"
        Me.lstPhInstance.Size = New System.Drawing.Size(260, 136)
        Me.lstPhInstance.Sorted = True
        Me.lstPhInstance.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(280, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "インスタンス"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(12, 215)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(526, 86)
        Me.txtMessage.TabIndex = 7
        '
        'frmPdhCounter
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(553, 351)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstPhInstance)
        Me.Controls.Add(Me.lstPfCounter)
        Me.Controls.Add(Me.lblCounter)
        Me.Controls.Add(Me.cboPfObject)
        Me.Controls.Add(Me.lblPfObject)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPdhCounter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "カウンタの設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblPfObject As System.Windows.Forms.Label
    Friend WithEvents cboPfObject As System.Windows.Forms.ComboBox
    Friend WithEvents lblCounter As System.Windows.Forms.Label
    Friend WithEvents lstPfCounter As System.Windows.Forms.ListBox
    Friend WithEvents lstPhInstance As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox

End Class
End Namespace
