Namespace BriviRen
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitor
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitor))
		Me.mnuMonitor = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuSetting = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
		Me.tmrDraw = New System.Windows.Forms.Timer(Me.components)
		Me.lblToolTip = New System.Windows.Forms.Label
		Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
		Me.tmrToolTip = New System.Windows.Forms.Timer(Me.components)
		Me.mnuMonitor.SuspendLayout()
		Me.SuspendLayout()
		'
		'mnuMonitor
		'
		Me.mnuMonitor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp, Me.ToolStripSeparator1, Me.mnuSetting, Me.mnuVersion, Me.mnuTopMost, Me.ToolStripSeparator2, Me.mnuClose})
		Me.mnuMonitor.Name = "mnuMonitor"
		Me.mnuMonitor.Size = New System.Drawing.Size(140, 126)
		'
		'mnuHelp
		'
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(139, 22)
		Me.mnuHelp.Text = "ﾍﾙﾌﾟ"
		Me.mnuHelp.Visible = False
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(136, 6)
		Me.ToolStripSeparator1.Visible = False
		'
		'mnuSetting
		'
		Me.mnuSetting.Name = "mnuSetting"
		Me.mnuSetting.Size = New System.Drawing.Size(139, 22)
		Me.mnuSetting.Text = "設定"
		'
		'mnuVersion
		'
		Me.mnuVersion.Name = "mnuVersion"
		Me.mnuVersion.Size = New System.Drawing.Size(139, 22)
		Me.mnuVersion.Text = "ﾊﾞｰｼﾞｮﾝ情報"
		'
		'mnuTopMost
		'
		Me.mnuTopMost.Name = "mnuTopMost"
		Me.mnuTopMost.Size = New System.Drawing.Size(139, 22)
		Me.mnuTopMost.Text = "最前面"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(136, 6)
		'
		'mnuClose
		'
		Me.mnuClose.Name = "mnuClose"
		Me.mnuClose.Size = New System.Drawing.Size(139, 22)
		Me.mnuClose.Text = "終了"
		'
		'lblToolTip
		'
		Me.lblToolTip.AutoSize = True
		Me.lblToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblToolTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblToolTip.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblToolTip.Location = New System.Drawing.Point(3, 9)
		Me.lblToolTip.Name = "lblToolTip"
		Me.lblToolTip.Size = New System.Drawing.Size(40, 14)
		Me.lblToolTip.TabIndex = 1
		Me.lblToolTip.Text = "Label1"
		Me.lblToolTip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblToolTip.UseCompatibleTextRendering = True
		Me.lblToolTip.Visible = False
		'
		'NotifyIcon
		'
		Me.NotifyIcon.ContextMenuStrip = Me.mnuMonitor
		Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
		Me.NotifyIcon.Text = "J.S MonitorSC"
		'
		'frmMonitor
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(292, 266)
		Me.ContextMenuStrip = Me.mnuMonitor
		Me.Controls.Add(Me.lblToolTip)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmMonitor"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "frmMonitor"
		Me.mnuMonitor.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents mnuMonitor As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuSetting As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tmrDraw As System.Windows.Forms.Timer
	Friend WithEvents lblToolTip As System.Windows.Forms.Label
	Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
	Friend WithEvents tmrToolTip As System.Windows.Forms.Timer
End Class
End Namespace
