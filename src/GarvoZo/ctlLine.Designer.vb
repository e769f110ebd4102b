Imports System
Imports System.ComponentModel
Imports System.Resources

Namespace GarvoZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLine
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlLine))
        Me.btnNone = New System.Windows.Forms.Button
        Me.btnLine1 = New System.Windows.Forms.Button
        Me.btnLine2 = New System.Windows.Forms.Button
        Me.btnLine3 = New System.Windows.Forms.Button
        Me.btnLine4 = New System.Windows.Forms.Button
        Me.btnLine5 = New System.Windows.Forms.Button
        Me.picWidth = New System.Windows.Forms.PictureBox
        Me.updWidth = New System.Windows.Forms.NumericUpDown
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        Me.lblWidth = New System.Windows.Forms.Label
        CType(Me.picWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnNone
        '
        Me.btnNone.BackColor = System.Drawing.Color.White
        Me.btnNone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNone.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNone.Location = New System.Drawing.Point(0, 0)
        Me.btnNone.Name = "btnNone"
        Me.btnNone.Size = New System.Drawing.Size(145, 21)
        Me.btnNone.TabIndex = 0
        Me.btnNone.Tag = "0"
        Me.btnNone.Text = "なし"
        Me.btnNone.UseVisualStyleBackColor = False
        '
        'btnLine1
        '
        Me.btnLine1.BackColor = System.Drawing.Color.White
        Me.btnLine1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLine1.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLine1.Image = CType(resources.GetObject("btnLine1.Image"), System.Drawing.Image)
        Me.btnLine1.Location = New System.Drawing.Point(0, 20)
        Me.btnLine1.Name = "btnLine1"
        Me.btnLine1.Size = New System.Drawing.Size(145, 21)
        Me.btnLine1.TabIndex = 1
        Me.btnLine1.Tag = "1"
        Me.btnLine1.UseVisualStyleBackColor = False
        '
        'btnLine2
        '
        Me.btnLine2.BackColor = System.Drawing.Color.White
        Me.btnLine2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLine2.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLine2.Image = CType(resources.GetObject("btnLine2.Image"), System.Drawing.Image)
        Me.btnLine2.Location = New System.Drawing.Point(0, 40)
        Me.btnLine2.Name = "btnLine2"
        Me.btnLine2.Size = New System.Drawing.Size(145, 21)
        Me.btnLine2.TabIndex = 2
        Me.btnLine2.Tag = "2"
        Me.btnLine2.UseVisualStyleBackColor = False
        '
        'btnLine3
        '
        Me.btnLine3.BackColor = System.Drawing.Color.White
        Me.btnLine3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLine3.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLine3.Image = CType(resources.GetObject("btnLine3.Image"), System.Drawing.Image)
        Me.btnLine3.Location = New System.Drawing.Point(0, 60)
        Me.btnLine3.Name = "btnLine3"
        Me.btnLine3.Size = New System.Drawing.Size(145, 21)
        Me.btnLine3.TabIndex = 3
        Me.btnLine3.Tag = "3"
        Me.btnLine3.UseVisualStyleBackColor = False
        '
        'btnLine4
        '
        Me.btnLine4.BackColor = System.Drawing.Color.White
        Me.btnLine4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLine4.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLine4.Image = CType(resources.GetObject("btnLine4.Image"), System.Drawing.Image)
        Me.btnLine4.Location = New System.Drawing.Point(0, 80)
        Me.btnLine4.Name = "btnLine4"
        Me.btnLine4.Size = New System.Drawing.Size(145, 21)
        Me.btnLine4.TabIndex = 4
        Me.btnLine4.Tag = "4"
        Me.btnLine4.UseVisualStyleBackColor = False
        '
        'btnLine5
        '
        Me.btnLine5.BackColor = System.Drawing.Color.White
        Me.btnLine5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLine5.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLine5.Image = CType(resources.GetObject("btnLine5.Image"), System.Drawing.Image)
        Me.btnLine5.Location = New System.Drawing.Point(0, 100)
        Me.btnLine5.Name = "btnLine5"
        Me.btnLine5.Size = New System.Drawing.Size(145, 21)
        Me.btnLine5.TabIndex = 5
        Me.btnLine5.Tag = "5"
        Me.btnLine5.UseVisualStyleBackColor = False
        '
        'picWidth
        '
        Me.picWidth.BackColor = System.Drawing.Color.White
        Me.picWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picWidth.Location = New System.Drawing.Point(0, 120)
        Me.picWidth.Name = "picWidth"
        Me.picWidth.Size = New System.Drawing.Size(145, 25)
        Me.picWidth.TabIndex = 6
        Me.picWidth.TabStop = False
        '
        'updWidth
        '
        Me.updWidth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.updWidth.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.updWidth.Location = New System.Drawing.Point(128, 122)
        Me.updWidth.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.updWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updWidth.Name = "updWidth"
        Me.updWidth.Size = New System.Drawing.Size(15, 22)
        Me.updWidth.TabIndex = 7
        Me.updWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.updWidth.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.updWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tmrStart
        '
        '
        'lblWidth
        '
        Me.lblWidth.BackColor = System.Drawing.Color.White
        Me.lblWidth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWidth.Location = New System.Drawing.Point(3, 127)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(42, 12)
        Me.lblWidth.TabIndex = 8
        Me.lblWidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lblWidth)
        Me.Controls.Add(Me.updWidth)
        Me.Controls.Add(Me.picWidth)
        Me.Controls.Add(Me.btnLine5)
        Me.Controls.Add(Me.btnLine4)
        Me.Controls.Add(Me.btnLine3)
        Me.Controls.Add(Me.btnLine2)
        Me.Controls.Add(Me.btnLine1)
        Me.Controls.Add(Me.btnNone)
        Me.Name = "ctlLine"
        Me.Size = New System.Drawing.Size(145, 145)
        CType(Me.picWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNone As System.Windows.Forms.Button
    Friend WithEvents btnLine1 As System.Windows.Forms.Button
    Friend WithEvents btnLine2 As System.Windows.Forms.Button
    Friend WithEvents btnLine3 As System.Windows.Forms.Button
    Friend WithEvents btnLine4 As System.Windows.Forms.Button
    Friend WithEvents btnLine5 As System.Windows.Forms.Button
    Friend WithEvents picWidth As System.Windows.Forms.PictureBox
    Friend WithEvents updWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents lblWidth As System.Windows.Forms.Label

End Class
End Namespace
