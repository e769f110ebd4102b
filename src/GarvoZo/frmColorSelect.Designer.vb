Namespace GarvoZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColorSelect
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColorSelect))
        Me.lblBack = New System.Windows.Forms.Label()
        Me.lblRGB = New System.Windows.Forms.Label()
        Me.btnElse = New System.Windows.Forms.Button()
        Me.btnColor68 = New System.Windows.Forms.Button()
        Me.btnColor58 = New System.Windows.Forms.Button()
        Me.btnColor48 = New System.Windows.Forms.Button()
        Me.btnColor38 = New System.Windows.Forms.Button()
        Me.btnColor28 = New System.Windows.Forms.Button()
        Me.btnColor18 = New System.Windows.Forms.Button()
        Me.btnColor67 = New System.Windows.Forms.Button()
        Me.btnColor66 = New System.Windows.Forms.Button()
        Me.btnColor65 = New System.Windows.Forms.Button()
        Me.btnColor64 = New System.Windows.Forms.Button()
        Me.btnColor63 = New System.Windows.Forms.Button()
        Me.btnColor62 = New System.Windows.Forms.Button()
        Me.btnColor61 = New System.Windows.Forms.Button()
        Me.btnColor57 = New System.Windows.Forms.Button()
        Me.btnColor56 = New System.Windows.Forms.Button()
        Me.btnColor55 = New System.Windows.Forms.Button()
        Me.btnColor54 = New System.Windows.Forms.Button()
        Me.btnColor53 = New System.Windows.Forms.Button()
        Me.btnColor52 = New System.Windows.Forms.Button()
        Me.btnColor51 = New System.Windows.Forms.Button()
        Me.btnColor47 = New System.Windows.Forms.Button()
        Me.btnColor46 = New System.Windows.Forms.Button()
        Me.btnColor45 = New System.Windows.Forms.Button()
        Me.btnColor44 = New System.Windows.Forms.Button()
        Me.btnColor43 = New System.Windows.Forms.Button()
        Me.btnColor42 = New System.Windows.Forms.Button()
        Me.btnColor41 = New System.Windows.Forms.Button()
        Me.btnColor37 = New System.Windows.Forms.Button()
        Me.btnColor36 = New System.Windows.Forms.Button()
        Me.btnColor35 = New System.Windows.Forms.Button()
        Me.btnColor34 = New System.Windows.Forms.Button()
        Me.btnColor33 = New System.Windows.Forms.Button()
        Me.btnColor32 = New System.Windows.Forms.Button()
        Me.btnColor31 = New System.Windows.Forms.Button()
        Me.btnColor27 = New System.Windows.Forms.Button()
        Me.btnColor26 = New System.Windows.Forms.Button()
        Me.btnColor25 = New System.Windows.Forms.Button()
        Me.btnColor24 = New System.Windows.Forms.Button()
        Me.btnColor23 = New System.Windows.Forms.Button()
        Me.btnColor22 = New System.Windows.Forms.Button()
        Me.btnColor21 = New System.Windows.Forms.Button()
        Me.btnColor17 = New System.Windows.Forms.Button()
        Me.btnColor16 = New System.Windows.Forms.Button()
        Me.btnColor15 = New System.Windows.Forms.Button()
        Me.btnColor14 = New System.Windows.Forms.Button()
        Me.btnColor13 = New System.Windows.Forms.Button()
        Me.btnColor12 = New System.Windows.Forms.Button()
        Me.btnColor11 = New System.Windows.Forms.Button()
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblElse = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblBack
        '
        Me.lblBack.Image = CType(resources.GetObject("lblBack.Image"), System.Drawing.Image)
        Me.lblBack.Location = New System.Drawing.Point(0, 0)
        Me.lblBack.Name = "lblBack"
        Me.lblBack.Size = New System.Drawing.Size(145, 140)
        Me.lblBack.TabIndex = 52
        '
        'lblRGB
        '
        Me.lblRGB.BackColor = System.Drawing.Color.White
        Me.lblRGB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRGB.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRGB.Location = New System.Drawing.Point(0, 126)
        Me.lblRGB.Name = "lblRGB"
        Me.lblRGB.Size = New System.Drawing.Size(145, 14)
        Me.lblRGB.TabIndex = 50
        Me.lblRGB.Text = "R:999 G:999 B:999"
        Me.lblRGB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnElse
        '
        Me.btnElse.BackColor = System.Drawing.Color.White
        Me.btnElse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnElse.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnElse.Location = New System.Drawing.Point(0, 0)
        Me.btnElse.Name = "btnElse"
        Me.btnElse.Size = New System.Drawing.Size(73, 19)
        Me.btnElse.TabIndex = 54
        Me.btnElse.Text = "　その他"
        Me.btnElse.UseVisualStyleBackColor = False
        '
        'btnColor68
        '
        Me.btnColor68.BackColor = System.Drawing.Color.White
        Me.btnColor68.BackgroundImage = CType(resources.GetObject("btnColor68.BackgroundImage"), System.Drawing.Image)
        Me.btnColor68.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor68.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor68.Location = New System.Drawing.Point(126, 108)
        Me.btnColor68.Name = "btnColor68"
        Me.btnColor68.Size = New System.Drawing.Size(19, 19)
        Me.btnColor68.TabIndex = 102
        Me.btnColor68.Tag = "255255255"
        Me.btnColor68.UseVisualStyleBackColor = False
        '
        'btnColor58
        '
        Me.btnColor58.BackColor = System.Drawing.Color.White
        Me.btnColor58.BackgroundImage = CType(resources.GetObject("btnColor58.BackgroundImage"), System.Drawing.Image)
        Me.btnColor58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor58.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor58.Location = New System.Drawing.Point(126, 90)
        Me.btnColor58.Name = "btnColor58"
        Me.btnColor58.Size = New System.Drawing.Size(19, 19)
        Me.btnColor58.TabIndex = 94
        Me.btnColor58.Tag = "192192192"
        Me.btnColor58.UseVisualStyleBackColor = False
        '
        'btnColor48
        '
        Me.btnColor48.BackColor = System.Drawing.Color.White
        Me.btnColor48.BackgroundImage = CType(resources.GetObject("btnColor48.BackgroundImage"), System.Drawing.Image)
        Me.btnColor48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor48.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor48.Location = New System.Drawing.Point(126, 72)
        Me.btnColor48.Name = "btnColor48"
        Me.btnColor48.Size = New System.Drawing.Size(19, 19)
        Me.btnColor48.TabIndex = 86
        Me.btnColor48.Tag = "128128128"
        Me.btnColor48.UseVisualStyleBackColor = False
        '
        'btnColor38
        '
        Me.btnColor38.BackColor = System.Drawing.Color.White
        Me.btnColor38.BackgroundImage = CType(resources.GetObject("btnColor38.BackgroundImage"), System.Drawing.Image)
        Me.btnColor38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor38.Location = New System.Drawing.Point(126, 54)
        Me.btnColor38.Name = "btnColor38"
        Me.btnColor38.Size = New System.Drawing.Size(19, 19)
        Me.btnColor38.TabIndex = 78
        Me.btnColor38.Tag = "063063063"
        Me.btnColor38.UseVisualStyleBackColor = False
        '
        'btnColor28
        '
        Me.btnColor28.BackColor = System.Drawing.Color.White
        Me.btnColor28.BackgroundImage = CType(resources.GetObject("btnColor28.BackgroundImage"), System.Drawing.Image)
        Me.btnColor28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor28.Location = New System.Drawing.Point(126, 36)
        Me.btnColor28.Name = "btnColor28"
        Me.btnColor28.Size = New System.Drawing.Size(19, 19)
        Me.btnColor28.TabIndex = 70
        Me.btnColor28.Tag = "031031031"
        Me.btnColor28.UseVisualStyleBackColor = False
        '
        'btnColor18
        '
        Me.btnColor18.BackColor = System.Drawing.Color.White
        Me.btnColor18.BackgroundImage = CType(resources.GetObject("btnColor18.BackgroundImage"), System.Drawing.Image)
        Me.btnColor18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor18.Location = New System.Drawing.Point(126, 18)
        Me.btnColor18.Name = "btnColor18"
        Me.btnColor18.Size = New System.Drawing.Size(19, 19)
        Me.btnColor18.TabIndex = 62
        Me.btnColor18.Tag = "000000000"
        Me.btnColor18.UseVisualStyleBackColor = False
        '
        'btnColor67
        '
        Me.btnColor67.BackColor = System.Drawing.Color.White
        Me.btnColor67.BackgroundImage = CType(resources.GetObject("btnColor67.BackgroundImage"), System.Drawing.Image)
        Me.btnColor67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor67.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor67.Location = New System.Drawing.Point(108, 108)
        Me.btnColor67.Name = "btnColor67"
        Me.btnColor67.Size = New System.Drawing.Size(19, 19)
        Me.btnColor67.TabIndex = 101
        Me.btnColor67.Tag = "255192255"
        Me.btnColor67.UseVisualStyleBackColor = False
        '
        'btnColor66
        '
        Me.btnColor66.BackColor = System.Drawing.Color.White
        Me.btnColor66.BackgroundImage = CType(resources.GetObject("btnColor66.BackgroundImage"), System.Drawing.Image)
        Me.btnColor66.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor66.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor66.Location = New System.Drawing.Point(90, 108)
        Me.btnColor66.Name = "btnColor66"
        Me.btnColor66.Size = New System.Drawing.Size(19, 19)
        Me.btnColor66.TabIndex = 100
        Me.btnColor66.Tag = "255128255"
        Me.btnColor66.UseVisualStyleBackColor = False
        '
        'btnColor65
        '
        Me.btnColor65.BackColor = System.Drawing.Color.White
        Me.btnColor65.BackgroundImage = CType(resources.GetObject("btnColor65.BackgroundImage"), System.Drawing.Image)
        Me.btnColor65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor65.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor65.Location = New System.Drawing.Point(72, 108)
        Me.btnColor65.Name = "btnColor65"
        Me.btnColor65.Size = New System.Drawing.Size(19, 19)
        Me.btnColor65.TabIndex = 99
        Me.btnColor65.Tag = "255063255"
        Me.btnColor65.UseVisualStyleBackColor = False
        '
        'btnColor64
        '
        Me.btnColor64.BackColor = System.Drawing.Color.White
        Me.btnColor64.BackgroundImage = CType(resources.GetObject("btnColor64.BackgroundImage"), System.Drawing.Image)
        Me.btnColor64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor64.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor64.Location = New System.Drawing.Point(54, 108)
        Me.btnColor64.Name = "btnColor64"
        Me.btnColor64.Size = New System.Drawing.Size(19, 19)
        Me.btnColor64.TabIndex = 98
        Me.btnColor64.Tag = "255000255"
        Me.btnColor64.UseVisualStyleBackColor = False
        '
        'btnColor63
        '
        Me.btnColor63.BackColor = System.Drawing.Color.White
        Me.btnColor63.BackgroundImage = CType(resources.GetObject("btnColor63.BackgroundImage"), System.Drawing.Image)
        Me.btnColor63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor63.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor63.Location = New System.Drawing.Point(36, 108)
        Me.btnColor63.Name = "btnColor63"
        Me.btnColor63.Size = New System.Drawing.Size(19, 19)
        Me.btnColor63.TabIndex = 97
        Me.btnColor63.Tag = "192000192"
        Me.btnColor63.UseVisualStyleBackColor = False
        '
        'btnColor62
        '
        Me.btnColor62.BackColor = System.Drawing.Color.White
        Me.btnColor62.BackgroundImage = CType(resources.GetObject("btnColor62.BackgroundImage"), System.Drawing.Image)
        Me.btnColor62.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor62.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor62.Location = New System.Drawing.Point(18, 108)
        Me.btnColor62.Name = "btnColor62"
        Me.btnColor62.Size = New System.Drawing.Size(19, 19)
        Me.btnColor62.TabIndex = 96
        Me.btnColor62.Tag = "128000128"
        Me.btnColor62.UseVisualStyleBackColor = False
        '
        'btnColor61
        '
        Me.btnColor61.BackColor = System.Drawing.Color.White
        Me.btnColor61.BackgroundImage = CType(resources.GetObject("btnColor61.BackgroundImage"), System.Drawing.Image)
        Me.btnColor61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor61.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor61.Location = New System.Drawing.Point(0, 108)
        Me.btnColor61.Name = "btnColor61"
        Me.btnColor61.Size = New System.Drawing.Size(19, 19)
        Me.btnColor61.TabIndex = 95
        Me.btnColor61.Tag = "063000063"
        Me.btnColor61.UseVisualStyleBackColor = False
        '
        'btnColor57
        '
        Me.btnColor57.BackColor = System.Drawing.Color.White
        Me.btnColor57.BackgroundImage = CType(resources.GetObject("btnColor57.BackgroundImage"), System.Drawing.Image)
        Me.btnColor57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor57.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor57.Location = New System.Drawing.Point(108, 90)
        Me.btnColor57.Name = "btnColor57"
        Me.btnColor57.Size = New System.Drawing.Size(19, 19)
        Me.btnColor57.TabIndex = 93
        Me.btnColor57.Tag = "192192255"
        Me.btnColor57.UseVisualStyleBackColor = False
        '
        'btnColor56
        '
        Me.btnColor56.BackColor = System.Drawing.Color.White
        Me.btnColor56.BackgroundImage = CType(resources.GetObject("btnColor56.BackgroundImage"), System.Drawing.Image)
        Me.btnColor56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor56.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor56.Location = New System.Drawing.Point(90, 90)
        Me.btnColor56.Name = "btnColor56"
        Me.btnColor56.Size = New System.Drawing.Size(19, 19)
        Me.btnColor56.TabIndex = 92
        Me.btnColor56.Tag = "128128255"
        Me.btnColor56.UseVisualStyleBackColor = False
        '
        'btnColor55
        '
        Me.btnColor55.BackColor = System.Drawing.Color.White
        Me.btnColor55.BackgroundImage = CType(resources.GetObject("btnColor55.BackgroundImage"), System.Drawing.Image)
        Me.btnColor55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor55.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor55.Location = New System.Drawing.Point(72, 90)
        Me.btnColor55.Name = "btnColor55"
        Me.btnColor55.Size = New System.Drawing.Size(19, 19)
        Me.btnColor55.TabIndex = 91
        Me.btnColor55.Tag = "063063255"
        Me.btnColor55.UseVisualStyleBackColor = False
        '
        'btnColor54
        '
        Me.btnColor54.BackColor = System.Drawing.Color.White
        Me.btnColor54.BackgroundImage = CType(resources.GetObject("btnColor54.BackgroundImage"), System.Drawing.Image)
        Me.btnColor54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor54.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor54.Location = New System.Drawing.Point(54, 90)
        Me.btnColor54.Name = "btnColor54"
        Me.btnColor54.Size = New System.Drawing.Size(19, 19)
        Me.btnColor54.TabIndex = 90
        Me.btnColor54.Tag = "000000255"
        Me.btnColor54.UseVisualStyleBackColor = False
        '
        'btnColor53
        '
        Me.btnColor53.BackColor = System.Drawing.Color.White
        Me.btnColor53.BackgroundImage = CType(resources.GetObject("btnColor53.BackgroundImage"), System.Drawing.Image)
        Me.btnColor53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor53.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor53.Location = New System.Drawing.Point(36, 90)
        Me.btnColor53.Name = "btnColor53"
        Me.btnColor53.Size = New System.Drawing.Size(19, 19)
        Me.btnColor53.TabIndex = 89
        Me.btnColor53.Tag = "000000192"
        Me.btnColor53.UseVisualStyleBackColor = False
        '
        'btnColor52
        '
        Me.btnColor52.BackColor = System.Drawing.Color.White
        Me.btnColor52.BackgroundImage = CType(resources.GetObject("btnColor52.BackgroundImage"), System.Drawing.Image)
        Me.btnColor52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor52.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor52.Location = New System.Drawing.Point(18, 90)
        Me.btnColor52.Name = "btnColor52"
        Me.btnColor52.Size = New System.Drawing.Size(19, 19)
        Me.btnColor52.TabIndex = 88
        Me.btnColor52.Tag = "000000128"
        Me.btnColor52.UseVisualStyleBackColor = False
        '
        'btnColor51
        '
        Me.btnColor51.BackColor = System.Drawing.Color.White
        Me.btnColor51.BackgroundImage = CType(resources.GetObject("btnColor51.BackgroundImage"), System.Drawing.Image)
        Me.btnColor51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor51.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor51.Location = New System.Drawing.Point(0, 90)
        Me.btnColor51.Name = "btnColor51"
        Me.btnColor51.Size = New System.Drawing.Size(19, 19)
        Me.btnColor51.TabIndex = 87
        Me.btnColor51.Tag = "000000063"
        Me.btnColor51.UseVisualStyleBackColor = False
        '
        'btnColor47
        '
        Me.btnColor47.BackColor = System.Drawing.Color.White
        Me.btnColor47.BackgroundImage = CType(resources.GetObject("btnColor47.BackgroundImage"), System.Drawing.Image)
        Me.btnColor47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor47.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor47.Location = New System.Drawing.Point(108, 72)
        Me.btnColor47.Name = "btnColor47"
        Me.btnColor47.Size = New System.Drawing.Size(19, 19)
        Me.btnColor47.TabIndex = 85
        Me.btnColor47.Tag = "192255255"
        Me.btnColor47.UseVisualStyleBackColor = False
        '
        'btnColor46
        '
        Me.btnColor46.BackColor = System.Drawing.Color.White
        Me.btnColor46.BackgroundImage = CType(resources.GetObject("btnColor46.BackgroundImage"), System.Drawing.Image)
        Me.btnColor46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor46.Location = New System.Drawing.Point(90, 72)
        Me.btnColor46.Name = "btnColor46"
        Me.btnColor46.Size = New System.Drawing.Size(19, 19)
        Me.btnColor46.TabIndex = 84
        Me.btnColor46.Tag = "128255255"
        Me.btnColor46.UseVisualStyleBackColor = False
        '
        'btnColor45
        '
        Me.btnColor45.BackColor = System.Drawing.Color.White
        Me.btnColor45.BackgroundImage = CType(resources.GetObject("btnColor45.BackgroundImage"), System.Drawing.Image)
        Me.btnColor45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor45.Location = New System.Drawing.Point(72, 72)
        Me.btnColor45.Name = "btnColor45"
        Me.btnColor45.Size = New System.Drawing.Size(19, 19)
        Me.btnColor45.TabIndex = 83
        Me.btnColor45.Tag = "063255255"
        Me.btnColor45.UseVisualStyleBackColor = False
        '
        'btnColor44
        '
        Me.btnColor44.BackColor = System.Drawing.Color.White
        Me.btnColor44.BackgroundImage = CType(resources.GetObject("btnColor44.BackgroundImage"), System.Drawing.Image)
        Me.btnColor44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor44.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor44.Location = New System.Drawing.Point(54, 72)
        Me.btnColor44.Name = "btnColor44"
        Me.btnColor44.Size = New System.Drawing.Size(19, 19)
        Me.btnColor44.TabIndex = 82
        Me.btnColor44.Tag = "000255255"
        Me.btnColor44.UseVisualStyleBackColor = False
        '
        'btnColor43
        '
        Me.btnColor43.BackColor = System.Drawing.Color.White
        Me.btnColor43.BackgroundImage = CType(resources.GetObject("btnColor43.BackgroundImage"), System.Drawing.Image)
        Me.btnColor43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor43.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor43.Location = New System.Drawing.Point(36, 72)
        Me.btnColor43.Name = "btnColor43"
        Me.btnColor43.Size = New System.Drawing.Size(19, 19)
        Me.btnColor43.TabIndex = 81
        Me.btnColor43.Tag = "000192192"
        Me.btnColor43.UseVisualStyleBackColor = False
        '
        'btnColor42
        '
        Me.btnColor42.BackColor = System.Drawing.Color.White
        Me.btnColor42.BackgroundImage = CType(resources.GetObject("btnColor42.BackgroundImage"), System.Drawing.Image)
        Me.btnColor42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor42.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor42.Location = New System.Drawing.Point(18, 72)
        Me.btnColor42.Name = "btnColor42"
        Me.btnColor42.Size = New System.Drawing.Size(19, 19)
        Me.btnColor42.TabIndex = 80
        Me.btnColor42.Tag = "000128128"
        Me.btnColor42.UseVisualStyleBackColor = False
        '
        'btnColor41
        '
        Me.btnColor41.BackColor = System.Drawing.Color.White
        Me.btnColor41.BackgroundImage = CType(resources.GetObject("btnColor41.BackgroundImage"), System.Drawing.Image)
        Me.btnColor41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor41.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor41.Location = New System.Drawing.Point(0, 72)
        Me.btnColor41.Name = "btnColor41"
        Me.btnColor41.Size = New System.Drawing.Size(19, 19)
        Me.btnColor41.TabIndex = 79
        Me.btnColor41.Tag = "000063063"
        Me.btnColor41.UseVisualStyleBackColor = False
        '
        'btnColor37
        '
        Me.btnColor37.BackColor = System.Drawing.Color.White
        Me.btnColor37.BackgroundImage = CType(resources.GetObject("btnColor37.BackgroundImage"), System.Drawing.Image)
        Me.btnColor37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor37.Location = New System.Drawing.Point(108, 54)
        Me.btnColor37.Name = "btnColor37"
        Me.btnColor37.Size = New System.Drawing.Size(19, 19)
        Me.btnColor37.TabIndex = 77
        Me.btnColor37.Tag = "192255192"
        Me.btnColor37.UseVisualStyleBackColor = False
        '
        'btnColor36
        '
        Me.btnColor36.BackColor = System.Drawing.Color.White
        Me.btnColor36.BackgroundImage = CType(resources.GetObject("btnColor36.BackgroundImage"), System.Drawing.Image)
        Me.btnColor36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor36.Location = New System.Drawing.Point(90, 54)
        Me.btnColor36.Name = "btnColor36"
        Me.btnColor36.Size = New System.Drawing.Size(19, 19)
        Me.btnColor36.TabIndex = 76
        Me.btnColor36.Tag = "128255128"
        Me.btnColor36.UseVisualStyleBackColor = False
        '
        'btnColor35
        '
        Me.btnColor35.BackColor = System.Drawing.Color.White
        Me.btnColor35.BackgroundImage = CType(resources.GetObject("btnColor35.BackgroundImage"), System.Drawing.Image)
        Me.btnColor35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor35.Location = New System.Drawing.Point(72, 54)
        Me.btnColor35.Name = "btnColor35"
        Me.btnColor35.Size = New System.Drawing.Size(19, 19)
        Me.btnColor35.TabIndex = 75
        Me.btnColor35.Tag = "063255063"
        Me.btnColor35.UseVisualStyleBackColor = False
        '
        'btnColor34
        '
        Me.btnColor34.BackColor = System.Drawing.Color.White
        Me.btnColor34.BackgroundImage = CType(resources.GetObject("btnColor34.BackgroundImage"), System.Drawing.Image)
        Me.btnColor34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor34.Location = New System.Drawing.Point(54, 54)
        Me.btnColor34.Name = "btnColor34"
        Me.btnColor34.Size = New System.Drawing.Size(19, 19)
        Me.btnColor34.TabIndex = 74
        Me.btnColor34.Tag = "000255000"
        Me.btnColor34.UseVisualStyleBackColor = False
        '
        'btnColor33
        '
        Me.btnColor33.BackColor = System.Drawing.Color.White
        Me.btnColor33.BackgroundImage = CType(resources.GetObject("btnColor33.BackgroundImage"), System.Drawing.Image)
        Me.btnColor33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor33.Location = New System.Drawing.Point(36, 54)
        Me.btnColor33.Name = "btnColor33"
        Me.btnColor33.Size = New System.Drawing.Size(19, 19)
        Me.btnColor33.TabIndex = 73
        Me.btnColor33.Tag = "000192000"
        Me.btnColor33.UseVisualStyleBackColor = False
        '
        'btnColor32
        '
        Me.btnColor32.BackColor = System.Drawing.Color.White
        Me.btnColor32.BackgroundImage = CType(resources.GetObject("btnColor32.BackgroundImage"), System.Drawing.Image)
        Me.btnColor32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor32.Location = New System.Drawing.Point(18, 54)
        Me.btnColor32.Name = "btnColor32"
        Me.btnColor32.Size = New System.Drawing.Size(19, 19)
        Me.btnColor32.TabIndex = 72
        Me.btnColor32.Tag = "000128000"
        Me.btnColor32.UseVisualStyleBackColor = False
        '
        'btnColor31
        '
        Me.btnColor31.BackColor = System.Drawing.Color.White
        Me.btnColor31.BackgroundImage = CType(resources.GetObject("btnColor31.BackgroundImage"), System.Drawing.Image)
        Me.btnColor31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor31.Location = New System.Drawing.Point(0, 54)
        Me.btnColor31.Name = "btnColor31"
        Me.btnColor31.Size = New System.Drawing.Size(19, 19)
        Me.btnColor31.TabIndex = 71
        Me.btnColor31.Tag = "000063000"
        Me.btnColor31.UseVisualStyleBackColor = False
        '
        'btnColor27
        '
        Me.btnColor27.BackColor = System.Drawing.Color.White
        Me.btnColor27.BackgroundImage = CType(resources.GetObject("btnColor27.BackgroundImage"), System.Drawing.Image)
        Me.btnColor27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor27.Location = New System.Drawing.Point(108, 36)
        Me.btnColor27.Name = "btnColor27"
        Me.btnColor27.Size = New System.Drawing.Size(19, 19)
        Me.btnColor27.TabIndex = 69
        Me.btnColor27.Tag = "255255192"
        Me.btnColor27.UseVisualStyleBackColor = False
        '
        'btnColor26
        '
        Me.btnColor26.BackColor = System.Drawing.Color.White
        Me.btnColor26.BackgroundImage = CType(resources.GetObject("btnColor26.BackgroundImage"), System.Drawing.Image)
        Me.btnColor26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor26.Location = New System.Drawing.Point(90, 36)
        Me.btnColor26.Name = "btnColor26"
        Me.btnColor26.Size = New System.Drawing.Size(19, 19)
        Me.btnColor26.TabIndex = 68
        Me.btnColor26.Tag = "255255128"
        Me.btnColor26.UseVisualStyleBackColor = False
        '
        'btnColor25
        '
        Me.btnColor25.BackColor = System.Drawing.Color.White
        Me.btnColor25.BackgroundImage = CType(resources.GetObject("btnColor25.BackgroundImage"), System.Drawing.Image)
        Me.btnColor25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor25.Location = New System.Drawing.Point(72, 36)
        Me.btnColor25.Name = "btnColor25"
        Me.btnColor25.Size = New System.Drawing.Size(19, 19)
        Me.btnColor25.TabIndex = 67
        Me.btnColor25.Tag = "255255063"
        Me.btnColor25.UseVisualStyleBackColor = False
        '
        'btnColor24
        '
        Me.btnColor24.BackColor = System.Drawing.Color.White
        Me.btnColor24.BackgroundImage = CType(resources.GetObject("btnColor24.BackgroundImage"), System.Drawing.Image)
        Me.btnColor24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor24.Location = New System.Drawing.Point(54, 36)
        Me.btnColor24.Name = "btnColor24"
        Me.btnColor24.Size = New System.Drawing.Size(19, 19)
        Me.btnColor24.TabIndex = 66
        Me.btnColor24.Tag = "255255000"
        Me.btnColor24.UseVisualStyleBackColor = False
        '
        'btnColor23
        '
        Me.btnColor23.BackColor = System.Drawing.Color.White
        Me.btnColor23.BackgroundImage = CType(resources.GetObject("btnColor23.BackgroundImage"), System.Drawing.Image)
        Me.btnColor23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor23.Location = New System.Drawing.Point(36, 36)
        Me.btnColor23.Name = "btnColor23"
        Me.btnColor23.Size = New System.Drawing.Size(19, 19)
        Me.btnColor23.TabIndex = 65
        Me.btnColor23.Tag = "192192000"
        Me.btnColor23.UseVisualStyleBackColor = False
        '
        'btnColor22
        '
        Me.btnColor22.BackColor = System.Drawing.Color.White
        Me.btnColor22.BackgroundImage = CType(resources.GetObject("btnColor22.BackgroundImage"), System.Drawing.Image)
        Me.btnColor22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor22.Location = New System.Drawing.Point(18, 36)
        Me.btnColor22.Name = "btnColor22"
        Me.btnColor22.Size = New System.Drawing.Size(19, 19)
        Me.btnColor22.TabIndex = 64
        Me.btnColor22.Tag = "128128000"
        Me.btnColor22.UseVisualStyleBackColor = False
        '
        'btnColor21
        '
        Me.btnColor21.BackColor = System.Drawing.Color.White
        Me.btnColor21.BackgroundImage = CType(resources.GetObject("btnColor21.BackgroundImage"), System.Drawing.Image)
        Me.btnColor21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor21.Location = New System.Drawing.Point(0, 36)
        Me.btnColor21.Name = "btnColor21"
        Me.btnColor21.Size = New System.Drawing.Size(19, 19)
        Me.btnColor21.TabIndex = 63
        Me.btnColor21.Tag = "063063000"
        Me.btnColor21.UseVisualStyleBackColor = False
        '
        'btnColor17
        '
        Me.btnColor17.BackColor = System.Drawing.Color.White
        Me.btnColor17.BackgroundImage = CType(resources.GetObject("btnColor17.BackgroundImage"), System.Drawing.Image)
        Me.btnColor17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor17.Location = New System.Drawing.Point(108, 18)
        Me.btnColor17.Name = "btnColor17"
        Me.btnColor17.Size = New System.Drawing.Size(19, 19)
        Me.btnColor17.TabIndex = 61
        Me.btnColor17.Tag = "255192192"
        Me.btnColor17.UseVisualStyleBackColor = False
        '
        'btnColor16
        '
        Me.btnColor16.BackColor = System.Drawing.Color.White
        Me.btnColor16.BackgroundImage = CType(resources.GetObject("btnColor16.BackgroundImage"), System.Drawing.Image)
        Me.btnColor16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor16.Location = New System.Drawing.Point(90, 18)
        Me.btnColor16.Name = "btnColor16"
        Me.btnColor16.Size = New System.Drawing.Size(19, 19)
        Me.btnColor16.TabIndex = 60
        Me.btnColor16.Tag = "255128128"
        Me.btnColor16.UseVisualStyleBackColor = False
        '
        'btnColor15
        '
        Me.btnColor15.BackColor = System.Drawing.Color.White
        Me.btnColor15.BackgroundImage = CType(resources.GetObject("btnColor15.BackgroundImage"), System.Drawing.Image)
        Me.btnColor15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor15.Location = New System.Drawing.Point(72, 18)
        Me.btnColor15.Name = "btnColor15"
        Me.btnColor15.Size = New System.Drawing.Size(19, 19)
        Me.btnColor15.TabIndex = 59
        Me.btnColor15.Tag = "255063063"
        Me.btnColor15.UseVisualStyleBackColor = False
        '
        'btnColor14
        '
        Me.btnColor14.BackColor = System.Drawing.Color.White
        Me.btnColor14.BackgroundImage = CType(resources.GetObject("btnColor14.BackgroundImage"), System.Drawing.Image)
        Me.btnColor14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor14.Location = New System.Drawing.Point(54, 18)
        Me.btnColor14.Name = "btnColor14"
        Me.btnColor14.Size = New System.Drawing.Size(19, 19)
        Me.btnColor14.TabIndex = 58
        Me.btnColor14.Tag = "255000000"
        Me.btnColor14.UseVisualStyleBackColor = False
        '
        'btnColor13
        '
        Me.btnColor13.BackColor = System.Drawing.Color.White
        Me.btnColor13.BackgroundImage = CType(resources.GetObject("btnColor13.BackgroundImage"), System.Drawing.Image)
        Me.btnColor13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor13.Location = New System.Drawing.Point(36, 18)
        Me.btnColor13.Name = "btnColor13"
        Me.btnColor13.Size = New System.Drawing.Size(19, 19)
        Me.btnColor13.TabIndex = 57
        Me.btnColor13.Tag = "192000000"
        Me.btnColor13.UseVisualStyleBackColor = False
        '
        'btnColor12
        '
        Me.btnColor12.BackColor = System.Drawing.Color.White
        Me.btnColor12.BackgroundImage = CType(resources.GetObject("btnColor12.BackgroundImage"), System.Drawing.Image)
        Me.btnColor12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor12.Location = New System.Drawing.Point(18, 18)
        Me.btnColor12.Name = "btnColor12"
        Me.btnColor12.Size = New System.Drawing.Size(19, 19)
        Me.btnColor12.TabIndex = 56
        Me.btnColor12.Tag = "128000000"
        Me.btnColor12.UseVisualStyleBackColor = False
        '
        'btnColor11
        '
        Me.btnColor11.BackColor = System.Drawing.Color.White
        Me.btnColor11.BackgroundImage = CType(resources.GetObject("btnColor11.BackgroundImage"), System.Drawing.Image)
        Me.btnColor11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnColor11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColor11.Location = New System.Drawing.Point(0, 18)
        Me.btnColor11.Name = "btnColor11"
        Me.btnColor11.Size = New System.Drawing.Size(19, 19)
        Me.btnColor11.TabIndex = 55
        Me.btnColor11.Tag = "063000000"
        Me.btnColor11.UseVisualStyleBackColor = False
        '
        'tmrStart
        '
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(73, -1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(73, 19)
        Me.btnCancel.TabIndex = 103
        Me.btnCancel.Text = "ｷｬﾝｾﾙ"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblElse
        '
        Me.lblElse.Location = New System.Drawing.Point(5, 5)
        Me.lblElse.Name = "lblElse"
        Me.lblElse.Size = New System.Drawing.Size(9, 9)
        Me.lblElse.TabIndex = 104
        '
        'frmColorSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(145, 140)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblElse)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblBack)
        Me.Controls.Add(Me.btnElse)
        Me.Controls.Add(Me.btnColor68)
        Me.Controls.Add(Me.btnColor58)
        Me.Controls.Add(Me.btnColor48)
        Me.Controls.Add(Me.btnColor38)
        Me.Controls.Add(Me.btnColor28)
        Me.Controls.Add(Me.btnColor18)
        Me.Controls.Add(Me.btnColor67)
        Me.Controls.Add(Me.btnColor66)
        Me.Controls.Add(Me.btnColor65)
        Me.Controls.Add(Me.btnColor64)
        Me.Controls.Add(Me.btnColor63)
        Me.Controls.Add(Me.btnColor62)
        Me.Controls.Add(Me.btnColor61)
        Me.Controls.Add(Me.btnColor57)
        Me.Controls.Add(Me.btnColor56)
        Me.Controls.Add(Me.btnColor55)
        Me.Controls.Add(Me.btnColor54)
        Me.Controls.Add(Me.btnColor53)
        Me.Controls.Add(Me.btnColor52)
        Me.Controls.Add(Me.btnColor51)
        Me.Controls.Add(Me.btnColor47)
        Me.Controls.Add(Me.btnColor46)
        Me.Controls.Add(Me.btnColor45)
        Me.Controls.Add(Me.btnColor44)
        Me.Controls.Add(Me.btnColor43)
        Me.Controls.Add(Me.btnColor42)
        Me.Controls.Add(Me.btnColor41)
        Me.Controls.Add(Me.btnColor37)
        Me.Controls.Add(Me.btnColor36)
        Me.Controls.Add(Me.btnColor35)
        Me.Controls.Add(Me.btnColor34)
        Me.Controls.Add(Me.btnColor33)
        Me.Controls.Add(Me.btnColor32)
        Me.Controls.Add(Me.btnColor31)
        Me.Controls.Add(Me.btnColor27)
        Me.Controls.Add(Me.btnColor26)
        Me.Controls.Add(Me.btnColor25)
        Me.Controls.Add(Me.btnColor24)
        Me.Controls.Add(Me.btnColor23)
        Me.Controls.Add(Me.btnColor22)
        Me.Controls.Add(Me.btnColor21)
        Me.Controls.Add(Me.btnColor17)
        Me.Controls.Add(Me.btnColor16)
        Me.Controls.Add(Me.btnColor15)
        Me.Controls.Add(Me.btnColor14)
        Me.Controls.Add(Me.btnColor13)
        Me.Controls.Add(Me.btnColor12)
        Me.Controls.Add(Me.btnColor11)
        Me.Controls.Add(Me.lblRGB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmColorSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmColorSelect"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRGB As System.Windows.Forms.Label
    Friend WithEvents lblBack As System.Windows.Forms.Label
    Friend WithEvents btnElse As System.Windows.Forms.Button
    Friend WithEvents btnColor68 As System.Windows.Forms.Button
    Friend WithEvents btnColor58 As System.Windows.Forms.Button
    Friend WithEvents btnColor48 As System.Windows.Forms.Button
    Friend WithEvents btnColor38 As System.Windows.Forms.Button
    Friend WithEvents btnColor28 As System.Windows.Forms.Button
    Friend WithEvents btnColor18 As System.Windows.Forms.Button
    Friend WithEvents btnColor67 As System.Windows.Forms.Button
    Friend WithEvents btnColor66 As System.Windows.Forms.Button
    Friend WithEvents btnColor65 As System.Windows.Forms.Button
    Friend WithEvents btnColor64 As System.Windows.Forms.Button
    Friend WithEvents btnColor63 As System.Windows.Forms.Button
    Friend WithEvents btnColor62 As System.Windows.Forms.Button
    Friend WithEvents btnColor61 As System.Windows.Forms.Button
    Friend WithEvents btnColor57 As System.Windows.Forms.Button
    Friend WithEvents btnColor56 As System.Windows.Forms.Button
    Friend WithEvents btnColor55 As System.Windows.Forms.Button
    Friend WithEvents btnColor54 As System.Windows.Forms.Button
    Friend WithEvents btnColor53 As System.Windows.Forms.Button
    Friend WithEvents btnColor52 As System.Windows.Forms.Button
    Friend WithEvents btnColor51 As System.Windows.Forms.Button
    Friend WithEvents btnColor47 As System.Windows.Forms.Button
    Friend WithEvents btnColor46 As System.Windows.Forms.Button
    Friend WithEvents btnColor45 As System.Windows.Forms.Button
    Friend WithEvents btnColor44 As System.Windows.Forms.Button
    Friend WithEvents btnColor43 As System.Windows.Forms.Button
    Friend WithEvents btnColor42 As System.Windows.Forms.Button
    Friend WithEvents btnColor41 As System.Windows.Forms.Button
    Friend WithEvents btnColor37 As System.Windows.Forms.Button
    Friend WithEvents btnColor36 As System.Windows.Forms.Button
    Friend WithEvents btnColor35 As System.Windows.Forms.Button
    Friend WithEvents btnColor34 As System.Windows.Forms.Button
    Friend WithEvents btnColor33 As System.Windows.Forms.Button
    Friend WithEvents btnColor32 As System.Windows.Forms.Button
    Friend WithEvents btnColor31 As System.Windows.Forms.Button
    Friend WithEvents btnColor27 As System.Windows.Forms.Button
    Friend WithEvents btnColor26 As System.Windows.Forms.Button
    Friend WithEvents btnColor25 As System.Windows.Forms.Button
    Friend WithEvents btnColor24 As System.Windows.Forms.Button
    Friend WithEvents btnColor23 As System.Windows.Forms.Button
    Friend WithEvents btnColor22 As System.Windows.Forms.Button
    Friend WithEvents btnColor21 As System.Windows.Forms.Button
    Friend WithEvents btnColor17 As System.Windows.Forms.Button
    Friend WithEvents btnColor16 As System.Windows.Forms.Button
    Friend WithEvents btnColor15 As System.Windows.Forms.Button
    Friend WithEvents btnColor14 As System.Windows.Forms.Button
    Friend WithEvents btnColor13 As System.Windows.Forms.Button
    Friend WithEvents btnColor12 As System.Windows.Forms.Button
    Friend WithEvents btnColor11 As System.Windows.Forms.Button
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblElse As System.Windows.Forms.Label

End Class
End Namespace
