Namespace GarvoZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlBrush
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlBrush))
        Me.btnBrush01 = New System.Windows.Forms.Button
        Me.btnBrush02 = New System.Windows.Forms.Button
        Me.btnBrush04 = New System.Windows.Forms.Button
        Me.btnBrush03 = New System.Windows.Forms.Button
        Me.btnBrush08 = New System.Windows.Forms.Button
        Me.btnBrush07 = New System.Windows.Forms.Button
        Me.btnBrush06 = New System.Windows.Forms.Button
        Me.btnBrush05 = New System.Windows.Forms.Button
        Me.btnBrush16 = New System.Windows.Forms.Button
        Me.btnBrush15 = New System.Windows.Forms.Button
        Me.btnBrush14 = New System.Windows.Forms.Button
        Me.btnBrush13 = New System.Windows.Forms.Button
        Me.btnBrush12 = New System.Windows.Forms.Button
        Me.btnBrush11 = New System.Windows.Forms.Button
        Me.btnBrush10 = New System.Windows.Forms.Button
        Me.btnBrush09 = New System.Windows.Forms.Button
        Me.btnBrush32 = New System.Windows.Forms.Button
        Me.btnBrush31 = New System.Windows.Forms.Button
        Me.btnBrush30 = New System.Windows.Forms.Button
        Me.btnBrush29 = New System.Windows.Forms.Button
        Me.btnBrush28 = New System.Windows.Forms.Button
        Me.btnBrush27 = New System.Windows.Forms.Button
        Me.btnBrush26 = New System.Windows.Forms.Button
        Me.btnBrush25 = New System.Windows.Forms.Button
        Me.btnBrush24 = New System.Windows.Forms.Button
        Me.btnBrush23 = New System.Windows.Forms.Button
        Me.btnBrush22 = New System.Windows.Forms.Button
        Me.btnBrush21 = New System.Windows.Forms.Button
        Me.btnBrush20 = New System.Windows.Forms.Button
        Me.btnBrush19 = New System.Windows.Forms.Button
        Me.btnBrush18 = New System.Windows.Forms.Button
        Me.btnBrush17 = New System.Windows.Forms.Button
        Me.btnBrush56 = New System.Windows.Forms.Button
        Me.btnBrush55 = New System.Windows.Forms.Button
        Me.btnBrush54 = New System.Windows.Forms.Button
        Me.btnBrush53 = New System.Windows.Forms.Button
        Me.btnBrush52 = New System.Windows.Forms.Button
        Me.btnBrush51 = New System.Windows.Forms.Button
        Me.btnBrush50 = New System.Windows.Forms.Button
        Me.btnBrush49 = New System.Windows.Forms.Button
        Me.btnBrush48 = New System.Windows.Forms.Button
        Me.btnBrush47 = New System.Windows.Forms.Button
        Me.btnBrush46 = New System.Windows.Forms.Button
        Me.btnBrush45 = New System.Windows.Forms.Button
        Me.btnBrush44 = New System.Windows.Forms.Button
        Me.btnBrush43 = New System.Windows.Forms.Button
        Me.btnBrush42 = New System.Windows.Forms.Button
        Me.btnBrush41 = New System.Windows.Forms.Button
        Me.btnBrush40 = New System.Windows.Forms.Button
        Me.btnBrush39 = New System.Windows.Forms.Button
        Me.btnBrush38 = New System.Windows.Forms.Button
        Me.btnBrush37 = New System.Windows.Forms.Button
        Me.btnBrush36 = New System.Windows.Forms.Button
        Me.btnBrush35 = New System.Windows.Forms.Button
        Me.btnBrush34 = New System.Windows.Forms.Button
        Me.btnBrush33 = New System.Windows.Forms.Button
        Me.ctlColor1 = New ColorSelect
        Me.ctlColor2 = New ColorSelect
        Me.SuspendLayout()
        '
        'btnBrush01
        '
        Me.btnBrush01.BackColor = System.Drawing.Color.White
        Me.btnBrush01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush01.Location = New System.Drawing.Point(0, 0)
        Me.btnBrush01.Name = "btnBrush01"
        Me.btnBrush01.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush01.TabIndex = 0
        Me.btnBrush01.UseVisualStyleBackColor = False
        '
        'btnBrush02
        '
        Me.btnBrush02.BackColor = System.Drawing.Color.White
        Me.btnBrush02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush02.Image = CType(resources.GetObject("btnBrush02.Image"), System.Drawing.Image)
        Me.btnBrush02.Location = New System.Drawing.Point(24, 0)
        Me.btnBrush02.Name = "btnBrush02"
        Me.btnBrush02.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush02.TabIndex = 1
        Me.btnBrush02.UseVisualStyleBackColor = False
        '
        'btnBrush04
        '
        Me.btnBrush04.BackColor = System.Drawing.Color.White
        Me.btnBrush04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush04.Image = CType(resources.GetObject("btnBrush04.Image"), System.Drawing.Image)
        Me.btnBrush04.Location = New System.Drawing.Point(74, 0)
        Me.btnBrush04.Name = "btnBrush04"
        Me.btnBrush04.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush04.TabIndex = 3
        Me.btnBrush04.UseVisualStyleBackColor = False
        '
        'btnBrush03
        '
        Me.btnBrush03.BackColor = System.Drawing.Color.White
        Me.btnBrush03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush03.Image = CType(resources.GetObject("btnBrush03.Image"), System.Drawing.Image)
        Me.btnBrush03.Location = New System.Drawing.Point(49, 0)
        Me.btnBrush03.Name = "btnBrush03"
        Me.btnBrush03.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush03.TabIndex = 2
        Me.btnBrush03.UseVisualStyleBackColor = False
        '
        'btnBrush08
        '
        Me.btnBrush08.BackColor = System.Drawing.Color.White
        Me.btnBrush08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush08.Image = CType(resources.GetObject("btnBrush08.Image"), System.Drawing.Image)
        Me.btnBrush08.Location = New System.Drawing.Point(174, 0)
        Me.btnBrush08.Name = "btnBrush08"
        Me.btnBrush08.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush08.TabIndex = 7
        Me.btnBrush08.UseVisualStyleBackColor = False
        '
        'btnBrush07
        '
        Me.btnBrush07.BackColor = System.Drawing.Color.White
        Me.btnBrush07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush07.Image = CType(resources.GetObject("btnBrush07.Image"), System.Drawing.Image)
        Me.btnBrush07.Location = New System.Drawing.Point(149, 0)
        Me.btnBrush07.Name = "btnBrush07"
        Me.btnBrush07.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush07.TabIndex = 6
        Me.btnBrush07.UseVisualStyleBackColor = False
        '
        'btnBrush06
        '
        Me.btnBrush06.BackColor = System.Drawing.Color.White
        Me.btnBrush06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush06.Image = CType(resources.GetObject("btnBrush06.Image"), System.Drawing.Image)
        Me.btnBrush06.Location = New System.Drawing.Point(124, 0)
        Me.btnBrush06.Name = "btnBrush06"
        Me.btnBrush06.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush06.TabIndex = 5
        Me.btnBrush06.UseVisualStyleBackColor = False
        '
        'btnBrush05
        '
        Me.btnBrush05.BackColor = System.Drawing.Color.White
        Me.btnBrush05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush05.Image = CType(resources.GetObject("btnBrush05.Image"), System.Drawing.Image)
        Me.btnBrush05.Location = New System.Drawing.Point(99, 0)
        Me.btnBrush05.Name = "btnBrush05"
        Me.btnBrush05.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush05.TabIndex = 4
        Me.btnBrush05.UseVisualStyleBackColor = False
        '
        'btnBrush16
        '
        Me.btnBrush16.BackColor = System.Drawing.Color.White
        Me.btnBrush16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush16.Image = CType(resources.GetObject("btnBrush16.Image"), System.Drawing.Image)
        Me.btnBrush16.Location = New System.Drawing.Point(174, 25)
        Me.btnBrush16.Name = "btnBrush16"
        Me.btnBrush16.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush16.TabIndex = 15
        Me.btnBrush16.UseVisualStyleBackColor = False
        '
        'btnBrush15
        '
        Me.btnBrush15.BackColor = System.Drawing.Color.White
        Me.btnBrush15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush15.Image = CType(resources.GetObject("btnBrush15.Image"), System.Drawing.Image)
        Me.btnBrush15.Location = New System.Drawing.Point(149, 25)
        Me.btnBrush15.Name = "btnBrush15"
        Me.btnBrush15.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush15.TabIndex = 14
        Me.btnBrush15.UseVisualStyleBackColor = False
        '
        'btnBrush14
        '
        Me.btnBrush14.BackColor = System.Drawing.Color.White
        Me.btnBrush14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush14.Image = CType(resources.GetObject("btnBrush14.Image"), System.Drawing.Image)
        Me.btnBrush14.Location = New System.Drawing.Point(124, 25)
        Me.btnBrush14.Name = "btnBrush14"
        Me.btnBrush14.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush14.TabIndex = 13
        Me.btnBrush14.UseVisualStyleBackColor = False
        '
        'btnBrush13
        '
        Me.btnBrush13.BackColor = System.Drawing.Color.White
        Me.btnBrush13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush13.Image = CType(resources.GetObject("btnBrush13.Image"), System.Drawing.Image)
        Me.btnBrush13.Location = New System.Drawing.Point(99, 25)
        Me.btnBrush13.Name = "btnBrush13"
        Me.btnBrush13.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush13.TabIndex = 12
        Me.btnBrush13.UseVisualStyleBackColor = False
        '
        'btnBrush12
        '
        Me.btnBrush12.BackColor = System.Drawing.Color.White
        Me.btnBrush12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush12.Image = CType(resources.GetObject("btnBrush12.Image"), System.Drawing.Image)
        Me.btnBrush12.Location = New System.Drawing.Point(74, 25)
        Me.btnBrush12.Name = "btnBrush12"
        Me.btnBrush12.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush12.TabIndex = 11
        Me.btnBrush12.UseVisualStyleBackColor = False
        '
        'btnBrush11
        '
        Me.btnBrush11.BackColor = System.Drawing.Color.White
        Me.btnBrush11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush11.Image = CType(resources.GetObject("btnBrush11.Image"), System.Drawing.Image)
        Me.btnBrush11.Location = New System.Drawing.Point(49, 25)
        Me.btnBrush11.Name = "btnBrush11"
        Me.btnBrush11.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush11.TabIndex = 10
        Me.btnBrush11.UseVisualStyleBackColor = False
        '
        'btnBrush10
        '
        Me.btnBrush10.BackColor = System.Drawing.Color.White
        Me.btnBrush10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush10.Image = CType(resources.GetObject("btnBrush10.Image"), System.Drawing.Image)
        Me.btnBrush10.Location = New System.Drawing.Point(24, 25)
        Me.btnBrush10.Name = "btnBrush10"
        Me.btnBrush10.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush10.TabIndex = 9
        Me.btnBrush10.UseVisualStyleBackColor = False
        '
        'btnBrush09
        '
        Me.btnBrush09.BackColor = System.Drawing.Color.White
        Me.btnBrush09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush09.Image = CType(resources.GetObject("btnBrush09.Image"), System.Drawing.Image)
        Me.btnBrush09.Location = New System.Drawing.Point(0, 25)
        Me.btnBrush09.Name = "btnBrush09"
        Me.btnBrush09.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush09.TabIndex = 8
        Me.btnBrush09.UseVisualStyleBackColor = False
        '
        'btnBrush32
        '
        Me.btnBrush32.BackColor = System.Drawing.Color.White
        Me.btnBrush32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush32.Image = CType(resources.GetObject("btnBrush32.Image"), System.Drawing.Image)
        Me.btnBrush32.Location = New System.Drawing.Point(174, 75)
        Me.btnBrush32.Name = "btnBrush32"
        Me.btnBrush32.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush32.TabIndex = 31
        Me.btnBrush32.UseVisualStyleBackColor = False
        '
        'btnBrush31
        '
        Me.btnBrush31.BackColor = System.Drawing.Color.White
        Me.btnBrush31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush31.Image = CType(resources.GetObject("btnBrush31.Image"), System.Drawing.Image)
        Me.btnBrush31.Location = New System.Drawing.Point(149, 75)
        Me.btnBrush31.Name = "btnBrush31"
        Me.btnBrush31.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush31.TabIndex = 30
        Me.btnBrush31.UseVisualStyleBackColor = False
        '
        'btnBrush30
        '
        Me.btnBrush30.BackColor = System.Drawing.Color.White
        Me.btnBrush30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush30.Image = CType(resources.GetObject("btnBrush30.Image"), System.Drawing.Image)
        Me.btnBrush30.Location = New System.Drawing.Point(124, 75)
        Me.btnBrush30.Name = "btnBrush30"
        Me.btnBrush30.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush30.TabIndex = 29
        Me.btnBrush30.UseVisualStyleBackColor = False
        '
        'btnBrush29
        '
        Me.btnBrush29.BackColor = System.Drawing.Color.White
        Me.btnBrush29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush29.Image = CType(resources.GetObject("btnBrush29.Image"), System.Drawing.Image)
        Me.btnBrush29.Location = New System.Drawing.Point(99, 75)
        Me.btnBrush29.Name = "btnBrush29"
        Me.btnBrush29.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush29.TabIndex = 28
        Me.btnBrush29.UseVisualStyleBackColor = False
        '
        'btnBrush28
        '
        Me.btnBrush28.BackColor = System.Drawing.Color.White
        Me.btnBrush28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush28.Image = CType(resources.GetObject("btnBrush28.Image"), System.Drawing.Image)
        Me.btnBrush28.Location = New System.Drawing.Point(74, 75)
        Me.btnBrush28.Name = "btnBrush28"
        Me.btnBrush28.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush28.TabIndex = 27
        Me.btnBrush28.UseVisualStyleBackColor = False
        '
        'btnBrush27
        '
        Me.btnBrush27.BackColor = System.Drawing.Color.White
        Me.btnBrush27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush27.Image = CType(resources.GetObject("btnBrush27.Image"), System.Drawing.Image)
        Me.btnBrush27.Location = New System.Drawing.Point(49, 75)
        Me.btnBrush27.Name = "btnBrush27"
        Me.btnBrush27.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush27.TabIndex = 26
        Me.btnBrush27.UseVisualStyleBackColor = False
        '
        'btnBrush26
        '
        Me.btnBrush26.BackColor = System.Drawing.Color.White
        Me.btnBrush26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush26.Image = CType(resources.GetObject("btnBrush26.Image"), System.Drawing.Image)
        Me.btnBrush26.Location = New System.Drawing.Point(24, 75)
        Me.btnBrush26.Name = "btnBrush26"
        Me.btnBrush26.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush26.TabIndex = 25
        Me.btnBrush26.UseVisualStyleBackColor = False
        '
        'btnBrush25
        '
        Me.btnBrush25.BackColor = System.Drawing.Color.White
        Me.btnBrush25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush25.Image = CType(resources.GetObject("btnBrush25.Image"), System.Drawing.Image)
        Me.btnBrush25.Location = New System.Drawing.Point(0, 75)
        Me.btnBrush25.Name = "btnBrush25"
        Me.btnBrush25.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush25.TabIndex = 24
        Me.btnBrush25.UseVisualStyleBackColor = False
        '
        'btnBrush24
        '
        Me.btnBrush24.BackColor = System.Drawing.Color.White
        Me.btnBrush24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush24.Image = CType(resources.GetObject("btnBrush24.Image"), System.Drawing.Image)
        Me.btnBrush24.Location = New System.Drawing.Point(174, 50)
        Me.btnBrush24.Name = "btnBrush24"
        Me.btnBrush24.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush24.TabIndex = 23
        Me.btnBrush24.UseVisualStyleBackColor = False
        '
        'btnBrush23
        '
        Me.btnBrush23.BackColor = System.Drawing.Color.White
        Me.btnBrush23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush23.Image = CType(resources.GetObject("btnBrush23.Image"), System.Drawing.Image)
        Me.btnBrush23.Location = New System.Drawing.Point(149, 50)
        Me.btnBrush23.Name = "btnBrush23"
        Me.btnBrush23.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush23.TabIndex = 22
        Me.btnBrush23.UseVisualStyleBackColor = False
        '
        'btnBrush22
        '
        Me.btnBrush22.BackColor = System.Drawing.Color.White
        Me.btnBrush22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush22.Image = CType(resources.GetObject("btnBrush22.Image"), System.Drawing.Image)
        Me.btnBrush22.Location = New System.Drawing.Point(124, 50)
        Me.btnBrush22.Name = "btnBrush22"
        Me.btnBrush22.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush22.TabIndex = 21
        Me.btnBrush22.UseVisualStyleBackColor = False
        '
        'btnBrush21
        '
        Me.btnBrush21.BackColor = System.Drawing.Color.White
        Me.btnBrush21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush21.Image = CType(resources.GetObject("btnBrush21.Image"), System.Drawing.Image)
        Me.btnBrush21.Location = New System.Drawing.Point(99, 50)
        Me.btnBrush21.Name = "btnBrush21"
        Me.btnBrush21.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush21.TabIndex = 20
        Me.btnBrush21.UseVisualStyleBackColor = False
        '
        'btnBrush20
        '
        Me.btnBrush20.BackColor = System.Drawing.Color.White
        Me.btnBrush20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush20.Image = CType(resources.GetObject("btnBrush20.Image"), System.Drawing.Image)
        Me.btnBrush20.Location = New System.Drawing.Point(74, 50)
        Me.btnBrush20.Name = "btnBrush20"
        Me.btnBrush20.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush20.TabIndex = 19
        Me.btnBrush20.UseVisualStyleBackColor = False
        '
        'btnBrush19
        '
        Me.btnBrush19.BackColor = System.Drawing.Color.White
        Me.btnBrush19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush19.Image = CType(resources.GetObject("btnBrush19.Image"), System.Drawing.Image)
        Me.btnBrush19.Location = New System.Drawing.Point(49, 50)
        Me.btnBrush19.Name = "btnBrush19"
        Me.btnBrush19.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush19.TabIndex = 18
        Me.btnBrush19.UseVisualStyleBackColor = False
        '
        'btnBrush18
        '
        Me.btnBrush18.BackColor = System.Drawing.Color.White
        Me.btnBrush18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush18.Image = CType(resources.GetObject("btnBrush18.Image"), System.Drawing.Image)
        Me.btnBrush18.Location = New System.Drawing.Point(24, 50)
        Me.btnBrush18.Name = "btnBrush18"
        Me.btnBrush18.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush18.TabIndex = 17
        Me.btnBrush18.UseVisualStyleBackColor = False
        '
        'btnBrush17
        '
        Me.btnBrush17.BackColor = System.Drawing.Color.White
        Me.btnBrush17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush17.Image = CType(resources.GetObject("btnBrush17.Image"), System.Drawing.Image)
        Me.btnBrush17.Location = New System.Drawing.Point(0, 50)
        Me.btnBrush17.Name = "btnBrush17"
        Me.btnBrush17.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush17.TabIndex = 16
        Me.btnBrush17.UseVisualStyleBackColor = False
        '
        'btnBrush56
        '
        Me.btnBrush56.BackColor = System.Drawing.Color.White
        Me.btnBrush56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush56.Image = CType(resources.GetObject("btnBrush56.Image"), System.Drawing.Image)
        Me.btnBrush56.Location = New System.Drawing.Point(174, 150)
        Me.btnBrush56.Name = "btnBrush56"
        Me.btnBrush56.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush56.TabIndex = 55
        Me.btnBrush56.UseVisualStyleBackColor = False
        '
        'btnBrush55
        '
        Me.btnBrush55.BackColor = System.Drawing.Color.White
        Me.btnBrush55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush55.Image = CType(resources.GetObject("btnBrush55.Image"), System.Drawing.Image)
        Me.btnBrush55.Location = New System.Drawing.Point(149, 150)
        Me.btnBrush55.Name = "btnBrush55"
        Me.btnBrush55.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush55.TabIndex = 54
        Me.btnBrush55.UseVisualStyleBackColor = False
        '
        'btnBrush54
        '
        Me.btnBrush54.BackColor = System.Drawing.Color.White
        Me.btnBrush54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush54.Image = CType(resources.GetObject("btnBrush54.Image"), System.Drawing.Image)
        Me.btnBrush54.Location = New System.Drawing.Point(124, 150)
        Me.btnBrush54.Name = "btnBrush54"
        Me.btnBrush54.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush54.TabIndex = 53
        Me.btnBrush54.UseVisualStyleBackColor = False
        '
        'btnBrush53
        '
        Me.btnBrush53.BackColor = System.Drawing.Color.White
        Me.btnBrush53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush53.Image = CType(resources.GetObject("btnBrush53.Image"), System.Drawing.Image)
        Me.btnBrush53.Location = New System.Drawing.Point(99, 150)
        Me.btnBrush53.Name = "btnBrush53"
        Me.btnBrush53.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush53.TabIndex = 52
        Me.btnBrush53.UseVisualStyleBackColor = False
        '
        'btnBrush52
        '
        Me.btnBrush52.BackColor = System.Drawing.Color.White
        Me.btnBrush52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush52.Image = CType(resources.GetObject("btnBrush52.Image"), System.Drawing.Image)
        Me.btnBrush52.Location = New System.Drawing.Point(74, 150)
        Me.btnBrush52.Name = "btnBrush52"
        Me.btnBrush52.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush52.TabIndex = 51
        Me.btnBrush52.UseVisualStyleBackColor = False
        '
        'btnBrush51
        '
        Me.btnBrush51.BackColor = System.Drawing.Color.White
        Me.btnBrush51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush51.Image = CType(resources.GetObject("btnBrush51.Image"), System.Drawing.Image)
        Me.btnBrush51.Location = New System.Drawing.Point(49, 150)
        Me.btnBrush51.Name = "btnBrush51"
        Me.btnBrush51.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush51.TabIndex = 50
        Me.btnBrush51.UseVisualStyleBackColor = False
        '
        'btnBrush50
        '
        Me.btnBrush50.BackColor = System.Drawing.Color.White
        Me.btnBrush50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush50.Image = CType(resources.GetObject("btnBrush50.Image"), System.Drawing.Image)
        Me.btnBrush50.Location = New System.Drawing.Point(24, 150)
        Me.btnBrush50.Name = "btnBrush50"
        Me.btnBrush50.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush50.TabIndex = 49
        Me.btnBrush50.UseVisualStyleBackColor = False
        '
        'btnBrush49
        '
        Me.btnBrush49.BackColor = System.Drawing.Color.White
        Me.btnBrush49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush49.Image = CType(resources.GetObject("btnBrush49.Image"), System.Drawing.Image)
        Me.btnBrush49.Location = New System.Drawing.Point(0, 150)
        Me.btnBrush49.Name = "btnBrush49"
        Me.btnBrush49.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush49.TabIndex = 48
        Me.btnBrush49.UseVisualStyleBackColor = False
        '
        'btnBrush48
        '
        Me.btnBrush48.BackColor = System.Drawing.Color.White
        Me.btnBrush48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush48.Image = CType(resources.GetObject("btnBrush48.Image"), System.Drawing.Image)
        Me.btnBrush48.Location = New System.Drawing.Point(174, 125)
        Me.btnBrush48.Name = "btnBrush48"
        Me.btnBrush48.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush48.TabIndex = 47
        Me.btnBrush48.UseVisualStyleBackColor = False
        '
        'btnBrush47
        '
        Me.btnBrush47.BackColor = System.Drawing.Color.White
        Me.btnBrush47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush47.Image = CType(resources.GetObject("btnBrush47.Image"), System.Drawing.Image)
        Me.btnBrush47.Location = New System.Drawing.Point(149, 125)
        Me.btnBrush47.Name = "btnBrush47"
        Me.btnBrush47.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush47.TabIndex = 46
        Me.btnBrush47.UseVisualStyleBackColor = False
        '
        'btnBrush46
        '
        Me.btnBrush46.BackColor = System.Drawing.Color.White
        Me.btnBrush46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush46.Image = CType(resources.GetObject("btnBrush46.Image"), System.Drawing.Image)
        Me.btnBrush46.Location = New System.Drawing.Point(124, 125)
        Me.btnBrush46.Name = "btnBrush46"
        Me.btnBrush46.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush46.TabIndex = 45
        Me.btnBrush46.UseVisualStyleBackColor = False
        '
        'btnBrush45
        '
        Me.btnBrush45.BackColor = System.Drawing.Color.White
        Me.btnBrush45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush45.Image = CType(resources.GetObject("btnBrush45.Image"), System.Drawing.Image)
        Me.btnBrush45.Location = New System.Drawing.Point(99, 125)
        Me.btnBrush45.Name = "btnBrush45"
        Me.btnBrush45.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush45.TabIndex = 44
        Me.btnBrush45.UseVisualStyleBackColor = False
        '
        'btnBrush44
        '
        Me.btnBrush44.BackColor = System.Drawing.Color.White
        Me.btnBrush44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush44.Image = CType(resources.GetObject("btnBrush44.Image"), System.Drawing.Image)
        Me.btnBrush44.Location = New System.Drawing.Point(74, 125)
        Me.btnBrush44.Name = "btnBrush44"
        Me.btnBrush44.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush44.TabIndex = 43
        Me.btnBrush44.UseVisualStyleBackColor = False
        '
        'btnBrush43
        '
        Me.btnBrush43.BackColor = System.Drawing.Color.White
        Me.btnBrush43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush43.Image = CType(resources.GetObject("btnBrush43.Image"), System.Drawing.Image)
        Me.btnBrush43.Location = New System.Drawing.Point(49, 125)
        Me.btnBrush43.Name = "btnBrush43"
        Me.btnBrush43.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush43.TabIndex = 42
        Me.btnBrush43.UseVisualStyleBackColor = False
        '
        'btnBrush42
        '
        Me.btnBrush42.BackColor = System.Drawing.Color.White
        Me.btnBrush42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush42.Image = CType(resources.GetObject("btnBrush42.Image"), System.Drawing.Image)
        Me.btnBrush42.Location = New System.Drawing.Point(24, 125)
        Me.btnBrush42.Name = "btnBrush42"
        Me.btnBrush42.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush42.TabIndex = 41
        Me.btnBrush42.UseVisualStyleBackColor = False
        '
        'btnBrush41
        '
        Me.btnBrush41.BackColor = System.Drawing.Color.White
        Me.btnBrush41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush41.Image = CType(resources.GetObject("btnBrush41.Image"), System.Drawing.Image)
        Me.btnBrush41.Location = New System.Drawing.Point(0, 125)
        Me.btnBrush41.Name = "btnBrush41"
        Me.btnBrush41.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush41.TabIndex = 40
        Me.btnBrush41.UseVisualStyleBackColor = False
        '
        'btnBrush40
        '
        Me.btnBrush40.BackColor = System.Drawing.Color.White
        Me.btnBrush40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush40.Image = CType(resources.GetObject("btnBrush40.Image"), System.Drawing.Image)
        Me.btnBrush40.Location = New System.Drawing.Point(174, 100)
        Me.btnBrush40.Name = "btnBrush40"
        Me.btnBrush40.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush40.TabIndex = 39
        Me.btnBrush40.UseVisualStyleBackColor = False
        '
        'btnBrush39
        '
        Me.btnBrush39.BackColor = System.Drawing.Color.White
        Me.btnBrush39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush39.Image = CType(resources.GetObject("btnBrush39.Image"), System.Drawing.Image)
        Me.btnBrush39.Location = New System.Drawing.Point(149, 100)
        Me.btnBrush39.Name = "btnBrush39"
        Me.btnBrush39.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush39.TabIndex = 38
        Me.btnBrush39.UseVisualStyleBackColor = False
        '
        'btnBrush38
        '
        Me.btnBrush38.BackColor = System.Drawing.Color.White
        Me.btnBrush38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush38.Image = CType(resources.GetObject("btnBrush38.Image"), System.Drawing.Image)
        Me.btnBrush38.Location = New System.Drawing.Point(124, 100)
        Me.btnBrush38.Name = "btnBrush38"
        Me.btnBrush38.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush38.TabIndex = 37
        Me.btnBrush38.UseVisualStyleBackColor = False
        '
        'btnBrush37
        '
        Me.btnBrush37.BackColor = System.Drawing.Color.White
        Me.btnBrush37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush37.Image = CType(resources.GetObject("btnBrush37.Image"), System.Drawing.Image)
        Me.btnBrush37.Location = New System.Drawing.Point(99, 100)
        Me.btnBrush37.Name = "btnBrush37"
        Me.btnBrush37.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush37.TabIndex = 36
        Me.btnBrush37.UseVisualStyleBackColor = False
        '
        'btnBrush36
        '
        Me.btnBrush36.BackColor = System.Drawing.Color.White
        Me.btnBrush36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush36.Image = CType(resources.GetObject("btnBrush36.Image"), System.Drawing.Image)
        Me.btnBrush36.Location = New System.Drawing.Point(74, 100)
        Me.btnBrush36.Name = "btnBrush36"
        Me.btnBrush36.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush36.TabIndex = 35
        Me.btnBrush36.UseVisualStyleBackColor = False
        '
        'btnBrush35
        '
        Me.btnBrush35.BackColor = System.Drawing.Color.White
        Me.btnBrush35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush35.Image = CType(resources.GetObject("btnBrush35.Image"), System.Drawing.Image)
        Me.btnBrush35.Location = New System.Drawing.Point(49, 100)
        Me.btnBrush35.Name = "btnBrush35"
        Me.btnBrush35.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush35.TabIndex = 34
        Me.btnBrush35.UseVisualStyleBackColor = False
        '
        'btnBrush34
        '
        Me.btnBrush34.BackColor = System.Drawing.Color.White
        Me.btnBrush34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush34.Image = CType(resources.GetObject("btnBrush34.Image"), System.Drawing.Image)
        Me.btnBrush34.Location = New System.Drawing.Point(24, 100)
        Me.btnBrush34.Name = "btnBrush34"
        Me.btnBrush34.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush34.TabIndex = 33
        Me.btnBrush34.UseVisualStyleBackColor = False
        '
        'btnBrush33
        '
        Me.btnBrush33.BackColor = System.Drawing.Color.White
        Me.btnBrush33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrush33.Image = CType(resources.GetObject("btnBrush33.Image"), System.Drawing.Image)
        Me.btnBrush33.Location = New System.Drawing.Point(0, 100)
        Me.btnBrush33.Name = "btnBrush33"
        Me.btnBrush33.Size = New System.Drawing.Size(26, 26)
        Me.btnBrush33.TabIndex = 32
        Me.btnBrush33.UseVisualStyleBackColor = False
        '
        'ctlColor1
        '
        Me.ctlColor1.Location = New System.Drawing.Point(206, 0)
        Me.ctlColor1.Name = "ctlColor1"
        Me.ctlColor1.SelectColor = System.Drawing.Color.White
        Me.ctlColor1.Size = New System.Drawing.Size(148, 19)
        Me.ctlColor1.TabIndex = 56
        '
        'ctlColor2
        '
        Me.ctlColor2.Location = New System.Drawing.Point(206, 25)
        Me.ctlColor2.Name = "ctlColor2"
        Me.ctlColor2.SelectColor = System.Drawing.Color.White
        Me.ctlColor2.Size = New System.Drawing.Size(148, 19)
        Me.ctlColor2.TabIndex = 57
        '
        'ctlBrush
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ctlColor2)
        Me.Controls.Add(Me.ctlColor1)
        Me.Controls.Add(Me.btnBrush56)
        Me.Controls.Add(Me.btnBrush55)
        Me.Controls.Add(Me.btnBrush54)
        Me.Controls.Add(Me.btnBrush53)
        Me.Controls.Add(Me.btnBrush52)
        Me.Controls.Add(Me.btnBrush51)
        Me.Controls.Add(Me.btnBrush50)
        Me.Controls.Add(Me.btnBrush49)
        Me.Controls.Add(Me.btnBrush48)
        Me.Controls.Add(Me.btnBrush47)
        Me.Controls.Add(Me.btnBrush46)
        Me.Controls.Add(Me.btnBrush45)
        Me.Controls.Add(Me.btnBrush44)
        Me.Controls.Add(Me.btnBrush43)
        Me.Controls.Add(Me.btnBrush42)
        Me.Controls.Add(Me.btnBrush41)
        Me.Controls.Add(Me.btnBrush40)
        Me.Controls.Add(Me.btnBrush39)
        Me.Controls.Add(Me.btnBrush38)
        Me.Controls.Add(Me.btnBrush37)
        Me.Controls.Add(Me.btnBrush36)
        Me.Controls.Add(Me.btnBrush35)
        Me.Controls.Add(Me.btnBrush34)
        Me.Controls.Add(Me.btnBrush33)
        Me.Controls.Add(Me.btnBrush32)
        Me.Controls.Add(Me.btnBrush31)
        Me.Controls.Add(Me.btnBrush30)
        Me.Controls.Add(Me.btnBrush29)
        Me.Controls.Add(Me.btnBrush28)
        Me.Controls.Add(Me.btnBrush27)
        Me.Controls.Add(Me.btnBrush26)
        Me.Controls.Add(Me.btnBrush25)
        Me.Controls.Add(Me.btnBrush24)
        Me.Controls.Add(Me.btnBrush23)
        Me.Controls.Add(Me.btnBrush22)
        Me.Controls.Add(Me.btnBrush21)
        Me.Controls.Add(Me.btnBrush20)
        Me.Controls.Add(Me.btnBrush19)
        Me.Controls.Add(Me.btnBrush18)
        Me.Controls.Add(Me.btnBrush17)
        Me.Controls.Add(Me.btnBrush16)
        Me.Controls.Add(Me.btnBrush15)
        Me.Controls.Add(Me.btnBrush14)
        Me.Controls.Add(Me.btnBrush13)
        Me.Controls.Add(Me.btnBrush12)
        Me.Controls.Add(Me.btnBrush11)
        Me.Controls.Add(Me.btnBrush10)
        Me.Controls.Add(Me.btnBrush09)
        Me.Controls.Add(Me.btnBrush08)
        Me.Controls.Add(Me.btnBrush07)
        Me.Controls.Add(Me.btnBrush06)
        Me.Controls.Add(Me.btnBrush05)
        Me.Controls.Add(Me.btnBrush04)
        Me.Controls.Add(Me.btnBrush03)
        Me.Controls.Add(Me.btnBrush02)
        Me.Controls.Add(Me.btnBrush01)
        Me.Name = "ctlBrush"
        Me.Size = New System.Drawing.Size(359, 179)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBrush01 As System.Windows.Forms.Button
    Friend WithEvents btnBrush02 As System.Windows.Forms.Button
    Friend WithEvents btnBrush04 As System.Windows.Forms.Button
    Friend WithEvents btnBrush03 As System.Windows.Forms.Button
    Friend WithEvents btnBrush08 As System.Windows.Forms.Button
    Friend WithEvents btnBrush07 As System.Windows.Forms.Button
    Friend WithEvents btnBrush06 As System.Windows.Forms.Button
    Friend WithEvents btnBrush05 As System.Windows.Forms.Button
    Friend WithEvents btnBrush16 As System.Windows.Forms.Button
    Friend WithEvents btnBrush15 As System.Windows.Forms.Button
    Friend WithEvents btnBrush14 As System.Windows.Forms.Button
    Friend WithEvents btnBrush13 As System.Windows.Forms.Button
    Friend WithEvents btnBrush12 As System.Windows.Forms.Button
    Friend WithEvents btnBrush11 As System.Windows.Forms.Button
    Friend WithEvents btnBrush10 As System.Windows.Forms.Button
    Friend WithEvents btnBrush09 As System.Windows.Forms.Button
    Friend WithEvents btnBrush32 As System.Windows.Forms.Button
    Friend WithEvents btnBrush31 As System.Windows.Forms.Button
    Friend WithEvents btnBrush30 As System.Windows.Forms.Button
    Friend WithEvents btnBrush29 As System.Windows.Forms.Button
    Friend WithEvents btnBrush28 As System.Windows.Forms.Button
    Friend WithEvents btnBrush27 As System.Windows.Forms.Button
    Friend WithEvents btnBrush26 As System.Windows.Forms.Button
    Friend WithEvents btnBrush25 As System.Windows.Forms.Button
    Friend WithEvents btnBrush24 As System.Windows.Forms.Button
    Friend WithEvents btnBrush23 As System.Windows.Forms.Button
    Friend WithEvents btnBrush22 As System.Windows.Forms.Button
    Friend WithEvents btnBrush21 As System.Windows.Forms.Button
    Friend WithEvents btnBrush20 As System.Windows.Forms.Button
    Friend WithEvents btnBrush19 As System.Windows.Forms.Button
    Friend WithEvents btnBrush18 As System.Windows.Forms.Button
    Friend WithEvents btnBrush17 As System.Windows.Forms.Button
    Friend WithEvents btnBrush56 As System.Windows.Forms.Button
    Friend WithEvents btnBrush55 As System.Windows.Forms.Button
    Friend WithEvents btnBrush54 As System.Windows.Forms.Button
    Friend WithEvents btnBrush53 As System.Windows.Forms.Button
    Friend WithEvents btnBrush52 As System.Windows.Forms.Button
    Friend WithEvents btnBrush51 As System.Windows.Forms.Button
    Friend WithEvents btnBrush50 As System.Windows.Forms.Button
    Friend WithEvents btnBrush49 As System.Windows.Forms.Button
    Friend WithEvents btnBrush48 As System.Windows.Forms.Button
    Friend WithEvents btnBrush47 As System.Windows.Forms.Button
    Friend WithEvents btnBrush46 As System.Windows.Forms.Button
    Friend WithEvents btnBrush45 As System.Windows.Forms.Button
    Friend WithEvents btnBrush44 As System.Windows.Forms.Button
    Friend WithEvents btnBrush43 As System.Windows.Forms.Button
    Friend WithEvents btnBrush42 As System.Windows.Forms.Button
    Friend WithEvents btnBrush41 As System.Windows.Forms.Button
    Friend WithEvents btnBrush40 As System.Windows.Forms.Button
    Friend WithEvents btnBrush39 As System.Windows.Forms.Button
    Friend WithEvents btnBrush38 As System.Windows.Forms.Button
    Friend WithEvents btnBrush37 As System.Windows.Forms.Button
    Friend WithEvents btnBrush36 As System.Windows.Forms.Button
    Friend WithEvents btnBrush35 As System.Windows.Forms.Button
    Friend WithEvents btnBrush34 As System.Windows.Forms.Button
    Friend WithEvents btnBrush33 As System.Windows.Forms.Button
    Friend WithEvents ctlColor1 As ColorSelect
    Friend WithEvents ctlColor2 As ColorSelect

End Class
End Namespace
