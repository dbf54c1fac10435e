<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBrowser1
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = MDIForm1
		MDIForm1.Show
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _tbToolBar_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolBar_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolBar_Button3 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolBar_Button4 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolBar_Button5 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolBar_Button6 As System.Windows.Forms.ToolStripButton
	Public WithEvents tbToolBar As System.Windows.Forms.ToolStrip
	Public WithEvents brwWebBrowser As System.Windows.Forms.WebBrowser
	Public WithEvents timTimer As System.Windows.Forms.Timer
	Public WithEvents cboAddress As System.Windows.Forms.ComboBox
	Public WithEvents lblAddress As System.Windows.Forms.Label
	Public WithEvents picAddress As System.Windows.Forms.Panel
	Public WithEvents imlIcons As System.Windows.Forms.ImageList
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrowser1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbToolBar = New System.Windows.Forms.ToolStrip
        Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
        Me._tbToolBar_Button1 = New System.Windows.Forms.ToolStripButton
        Me._tbToolBar_Button2 = New System.Windows.Forms.ToolStripButton
        Me._tbToolBar_Button3 = New System.Windows.Forms.ToolStripButton
        Me._tbToolBar_Button4 = New System.Windows.Forms.ToolStripButton
        Me._tbToolBar_Button5 = New System.Windows.Forms.ToolStripButton
        Me._tbToolBar_Button6 = New System.Windows.Forms.ToolStripButton
        Me.brwWebBrowser = New System.Windows.Forms.WebBrowser
        Me.timTimer = New System.Windows.Forms.Timer(Me.components)
        Me.picAddress = New System.Windows.Forms.Panel
        Me.cboAddress = New System.Windows.Forms.ComboBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.tbToolBar.SuspendLayout()
        Me.picAddress.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbToolBar
        '
        Me.tbToolBar.ImageList = Me.imlIcons
        Me.tbToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolBar_Button1, Me._tbToolBar_Button2, Me._tbToolBar_Button3, Me._tbToolBar_Button4, Me._tbToolBar_Button5, Me._tbToolBar_Button6})
        Me.tbToolBar.Location = New System.Drawing.Point(0, 57)
        Me.tbToolBar.Name = "tbToolBar"
        Me.tbToolBar.Size = New System.Drawing.Size(475, 33)
        Me.tbToolBar.TabIndex = 3
        '
        'imlIcons
        '
        Me.imlIcons.ImageStream = CType(resources.GetObject("imlIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlIcons.Images.SetKeyName(0, "")
        Me.imlIcons.Images.SetKeyName(1, "")
        Me.imlIcons.Images.SetKeyName(2, "")
        Me.imlIcons.Images.SetKeyName(3, "")
        Me.imlIcons.Images.SetKeyName(4, "")
        Me.imlIcons.Images.SetKeyName(5, "")
        '
        '_tbToolBar_Button1
        '
        Me._tbToolBar_Button1.AutoSize = False
        Me._tbToolBar_Button1.ImageIndex = 0
        Me._tbToolBar_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Button1.Name = "_tbToolBar_Button1"
        Me._tbToolBar_Button1.Size = New System.Drawing.Size(31, 30)
        Me._tbToolBar_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Button1.ToolTipText = "Back"
        '
        '_tbToolBar_Button2
        '
        Me._tbToolBar_Button2.AutoSize = False
        Me._tbToolBar_Button2.ImageIndex = 1
        Me._tbToolBar_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Button2.Name = "_tbToolBar_Button2"
        Me._tbToolBar_Button2.Size = New System.Drawing.Size(31, 30)
        Me._tbToolBar_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Button2.ToolTipText = "Forward"
        '
        '_tbToolBar_Button3
        '
        Me._tbToolBar_Button3.AutoSize = False
        Me._tbToolBar_Button3.ImageIndex = 2
        Me._tbToolBar_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Button3.Name = "_tbToolBar_Button3"
        Me._tbToolBar_Button3.Size = New System.Drawing.Size(31, 30)
        Me._tbToolBar_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Button3.ToolTipText = "Stop"
        '
        '_tbToolBar_Button4
        '
        Me._tbToolBar_Button4.AutoSize = False
        Me._tbToolBar_Button4.ImageIndex = 3
        Me._tbToolBar_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Button4.Name = "_tbToolBar_Button4"
        Me._tbToolBar_Button4.Size = New System.Drawing.Size(31, 30)
        Me._tbToolBar_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Button4.ToolTipText = "Refresh"
        '
        '_tbToolBar_Button5
        '
        Me._tbToolBar_Button5.AutoSize = False
        Me._tbToolBar_Button5.ImageIndex = 4
        Me._tbToolBar_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Button5.Name = "_tbToolBar_Button5"
        Me._tbToolBar_Button5.Size = New System.Drawing.Size(31, 30)
        Me._tbToolBar_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Button5.ToolTipText = "Home"
        '
        '_tbToolBar_Button6
        '
        Me._tbToolBar_Button6.AutoSize = False
        Me._tbToolBar_Button6.ImageIndex = 5
        Me._tbToolBar_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Button6.Name = "_tbToolBar_Button6"
        Me._tbToolBar_Button6.Size = New System.Drawing.Size(31, 30)
        Me._tbToolBar_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Button6.ToolTipText = "Search"
        '
        'brwWebBrowser
        '
        Me.brwWebBrowser.AllowWebBrowserDrop = False
        Me.brwWebBrowser.Location = New System.Drawing.Point(5, 102)
        Me.brwWebBrowser.Name = "brwWebBrowser"
        Me.brwWebBrowser.Size = New System.Drawing.Size(450, 312)
        Me.brwWebBrowser.TabIndex = 0
        '
        'timTimer
        '
        Me.timTimer.Interval = 5
        '
        'picAddress
        '
        Me.picAddress.BackColor = System.Drawing.SystemColors.Control
        Me.picAddress.Controls.Add(Me.cboAddress)
        Me.picAddress.Controls.Add(Me.lblAddress)
        Me.picAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.picAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picAddress.Location = New System.Drawing.Point(0, 0)
        Me.picAddress.Name = "picAddress"
        Me.picAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAddress.Size = New System.Drawing.Size(475, 57)
        Me.picAddress.TabIndex = 4
        '
        'cboAddress
        '
        Me.cboAddress.BackColor = System.Drawing.SystemColors.Window
        Me.cboAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAddress.Location = New System.Drawing.Point(4, 25)
        Me.cboAddress.Name = "cboAddress"
        Me.cboAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAddress.Size = New System.Drawing.Size(317, 24)
        Me.cboAddress.TabIndex = 2
        Me.cboAddress.Text = "C:/"
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress.Location = New System.Drawing.Point(4, 5)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress.Size = New System.Drawing.Size(257, 22)
        Me.lblAddress.TabIndex = 1
        Me.lblAddress.Tag = "&Address:"
        Me.lblAddress.Text = "&Drive Name:/"
        '
        'frmBrowser1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(475, 836)
        Me.ControlBox = False
        Me.Controls.Add(Me.tbToolBar)
        Me.Controls.Add(Me.brwWebBrowser)
        Me.Controls.Add(Me.picAddress)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(255, 671)
        Me.Name = "frmBrowser1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.tbToolBar.ResumeLayout(False)
        Me.tbToolBar.PerformLayout()
        Me.picAddress.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
