<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmData
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
	Public WithEvents txtDistPt As System.Windows.Forms.TextBox
	Public WithEvents lblTypePanel As System.Windows.Forms.Label
	Public WithEvents fraEdgeCont As System.Windows.Forms.GroupBox
	Public WithEvents cmbThick As System.Windows.Forms.ComboBox
	Public WithEvents cmbly As System.Windows.Forms.ComboBox
	Public WithEvents cmblx As System.Windows.Forms.ComboBox
	Public WithEvents cmbDL As System.Windows.Forms.ComboBox
	Public WithEvents cmbIL As System.Windows.Forms.ComboBox
	Public WithEvents txtPointIL As System.Windows.Forms.TextBox
	Public WithEvents txtPointDL As System.Windows.Forms.TextBox
	Public WithEvents txtSlabRef As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents rbRSlab As System.Windows.Forms.RadioButton
	Public WithEvents rbSSlab As System.Windows.Forms.RadioButton
	Public WithEvents rbCantSlab As System.Windows.Forms.RadioButton
	Public WithEvents rbContSlab As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblDistX As System.Windows.Forms.Label
	Public WithEvents lblPoint As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtDistPt = New System.Windows.Forms.TextBox
		Me.cmbThick = New System.Windows.Forms.ComboBox
		Me.cmbly = New System.Windows.Forms.ComboBox
		Me.cmblx = New System.Windows.Forms.ComboBox
		Me.cmbDL = New System.Windows.Forms.ComboBox
		Me.cmbIL = New System.Windows.Forms.ComboBox
		Me.txtPointIL = New System.Windows.Forms.TextBox
		Me.txtPointDL = New System.Windows.Forms.TextBox
		Me.ImgLfly = New System.Windows.Forms.PictureBox
		Me.ImgBtnlx = New System.Windows.Forms.PictureBox
		Me.ImgRtly = New System.Windows.Forms.PictureBox
		Me.ImgTplx = New System.Windows.Forms.PictureBox
		Me.fraEdgeCont = New System.Windows.Forms.GroupBox
		Me.pnlBtm = New System.Windows.Forms.Panel
		Me.pnlTp = New System.Windows.Forms.Panel
		Me.pnlRt = New System.Windows.Forms.Panel
		Me.pnlLf = New System.Windows.Forms.Panel
		Me.chkTp = New System.Windows.Forms.CheckBox
		Me.chkBtm = New System.Windows.Forms.CheckBox
		Me.chkRt = New System.Windows.Forms.CheckBox
		Me.chkLf = New System.Windows.Forms.CheckBox
		Me.lblTypePanel = New System.Windows.Forms.Label
		Me.txtSlabRef = New System.Windows.Forms.TextBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.rbRSlab = New System.Windows.Forms.RadioButton
		Me.rbSSlab = New System.Windows.Forms.RadioButton
		Me.rbCantSlab = New System.Windows.Forms.RadioButton
		Me.rbContSlab = New System.Windows.Forms.RadioButton
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.lblDistX = New System.Windows.Forms.Label
		Me.lblPoint = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		CType(Me.ImgLfly, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgBtnlx, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgRtly, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgTplx, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraEdgeCont.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.SuspendLayout()
		Me.txtDistPt.AcceptsReturn = True
		Me.txtDistPt.BackColor = System.Drawing.SystemColors.Window
		Me.txtDistPt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDistPt.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDistPt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDistPt.Location = New System.Drawing.Point(368, 208)
		Me.txtDistPt.MaxLength = 0
		Me.txtDistPt.Name = "txtDistPt"
		Me.txtDistPt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDistPt.Size = New System.Drawing.Size(81, 20)
		Me.txtDistPt.TabIndex = 24
		Me.txtDistPt.Text = "0"
		Me.ToolTip1.SetToolTip(Me.txtDistPt, "Distance from left support (m)")
		Me.txtDistPt.Visible = False
		Me.cmbThick.BackColor = System.Drawing.SystemColors.Window
		Me.cmbThick.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbThick.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbThick.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbThick.Items.AddRange(New Object() {"100", "115", "125", "150", "165", "175"})
		Me.cmbThick.Location = New System.Drawing.Point(280, 144)
		Me.cmbThick.Name = "cmbThick"
		Me.cmbThick.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbThick.Size = New System.Drawing.Size(81, 22)
		Me.cmbThick.TabIndex = 10
		Me.cmbThick.Text = "125"
		Me.ToolTip1.SetToolTip(Me.cmbThick, "Thickness of slab")
		Me.cmbly.BackColor = System.Drawing.SystemColors.Window
		Me.cmbly.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbly.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbly.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbly.Items.AddRange(New Object() {"1.2", "1.5", "1.8", "2.1", "2.4", "2.7", "3.0", "3.3", "3.6", "3.9", "4.2", "4.5", "4.8", "5.1", "5.4", "5.7", "6.0"})
		Me.cmbly.Location = New System.Drawing.Point(376, 104)
		Me.cmbly.Name = "cmbly"
		Me.cmbly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbly.Size = New System.Drawing.Size(81, 22)
		Me.cmbly.TabIndex = 9
		Me.cmbly.Text = "4.572"
		Me.ToolTip1.SetToolTip(Me.cmbly, "Long span")
		Me.cmblx.BackColor = System.Drawing.SystemColors.Window
		Me.cmblx.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmblx.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmblx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmblx.Items.AddRange(New Object() {"1.2", "1.5", "1.8", "2.1", "2.4", "2.7", "3.0", "3.3", "3.6", "3.9", "4.2", "4.5", "4.8", "5.1", "5.4", "5.7", "6.0"})
		Me.cmblx.Location = New System.Drawing.Point(280, 104)
		Me.cmblx.Name = "cmblx"
		Me.cmblx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmblx.Size = New System.Drawing.Size(81, 22)
		Me.cmblx.TabIndex = 8
		Me.cmblx.Text = "3.2"
		Me.ToolTip1.SetToolTip(Me.cmblx, "Shorter span")
		Me.cmbDL.BackColor = System.Drawing.SystemColors.Window
		Me.cmbDL.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbDL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbDL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbDL.Items.AddRange(New Object() {"0.5", "1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "5.5", "6.0", "6.5", "7.0"})
		Me.cmbDL.Location = New System.Drawing.Point(376, 64)
		Me.cmbDL.Name = "cmbDL"
		Me.cmbDL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbDL.Size = New System.Drawing.Size(81, 22)
		Me.cmbDL.TabIndex = 7
		Me.cmbDL.Text = "0.5"
		Me.ToolTip1.SetToolTip(Me.cmbDL, "Dead load (excluding self weight)")
		Me.cmbIL.BackColor = System.Drawing.SystemColors.Window
		Me.cmbIL.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbIL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbIL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbIL.Items.AddRange(New Object() {"0.5", "1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "5.5", "6.0", "6.5", "7.0"})
		Me.cmbIL.Location = New System.Drawing.Point(280, 64)
		Me.cmbIL.Name = "cmbIL"
		Me.cmbIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbIL.Size = New System.Drawing.Size(81, 22)
		Me.cmbIL.TabIndex = 6
		Me.cmbIL.Text = "1.5"
		Me.ToolTip1.SetToolTip(Me.cmbIL, "Live load")
		Me.txtPointIL.AcceptsReturn = True
		Me.txtPointIL.BackColor = System.Drawing.SystemColors.Window
		Me.txtPointIL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPointIL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPointIL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPointIL.Location = New System.Drawing.Point(280, 184)
		Me.txtPointIL.MaxLength = 0
		Me.txtPointIL.Name = "txtPointIL"
		Me.txtPointIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPointIL.Size = New System.Drawing.Size(81, 20)
		Me.txtPointIL.TabIndex = 11
		Me.txtPointIL.Tag = "IL Point from outer portion of slab"
		Me.txtPointIL.Text = "0"
		Me.ToolTip1.SetToolTip(Me.txtPointIL, "IL at cantilever edge")
		Me.txtPointIL.Visible = False
		Me.txtPointDL.AcceptsReturn = True
		Me.txtPointDL.BackColor = System.Drawing.SystemColors.Window
		Me.txtPointDL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPointDL.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPointDL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPointDL.Location = New System.Drawing.Point(368, 184)
		Me.txtPointDL.MaxLength = 0
		Me.txtPointDL.Name = "txtPointDL"
		Me.txtPointDL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPointDL.Size = New System.Drawing.Size(81, 20)
		Me.txtPointDL.TabIndex = 12
		Me.txtPointDL.Tag = "DL Point from outer portion of slab"
		Me.txtPointDL.Text = "0"
		Me.ToolTip1.SetToolTip(Me.txtPointDL, "DL at cantilever edge")
		Me.txtPointDL.Visible = False
		Me.ImgLfly.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgLfly.Location = New System.Drawing.Point(57, 48)
		Me.ImgLfly.Name = "ImgLfly"
		Me.ImgLfly.Size = New System.Drawing.Size(25, 121)
		Me.ImgLfly.TabIndex = 25
		Me.ImgLfly.TabStop = False
		Me.ToolTip1.SetToolTip(Me.ImgLfly, "Click to change to discontinouos edge.")
		Me.ImgLfly.Visible = False
		Me.ImgBtnlx.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgBtnlx.Location = New System.Drawing.Point(184, 172)
		Me.ImgBtnlx.Name = "ImgBtnlx"
		Me.ImgBtnlx.Size = New System.Drawing.Size(89, 17)
		Me.ImgBtnlx.TabIndex = 26
		Me.ImgBtnlx.TabStop = False
		Me.ToolTip1.SetToolTip(Me.ImgBtnlx, "Click to change to discontinouos edge.")
		Me.ImgBtnlx.Visible = False
		Me.ImgRtly.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgRtly.Location = New System.Drawing.Point(242, 48)
		Me.ImgRtly.Name = "ImgRtly"
		Me.ImgRtly.Size = New System.Drawing.Size(25, 121)
		Me.ImgRtly.TabIndex = 27
		Me.ImgRtly.TabStop = False
		Me.ToolTip1.SetToolTip(Me.ImgRtly, "Click to change to discontinouos edge.")
		Me.ImgRtly.Visible = False
		Me.ImgTplx.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgTplx.Location = New System.Drawing.Point(176, 16)
		Me.ImgTplx.Name = "ImgTplx"
		Me.ImgTplx.Size = New System.Drawing.Size(89, 17)
		Me.ImgTplx.TabIndex = 24
		Me.ImgTplx.TabStop = False
		Me.ToolTip1.SetToolTip(Me.ImgTplx, "Click to change to discontinouos edge.")
		Me.ImgTplx.Visible = False
		Me.fraEdgeCont.BackColor = System.Drawing.SystemColors.Control
		Me.fraEdgeCont.Controls.Add(Me.pnlBtm)
		Me.fraEdgeCont.Controls.Add(Me.pnlTp)
		Me.fraEdgeCont.Controls.Add(Me.pnlRt)
		Me.fraEdgeCont.Controls.Add(Me.pnlLf)
		Me.fraEdgeCont.Controls.Add(Me.chkTp)
		Me.fraEdgeCont.Controls.Add(Me.chkBtm)
		Me.fraEdgeCont.Controls.Add(Me.chkRt)
		Me.fraEdgeCont.Controls.Add(Me.chkLf)
		Me.fraEdgeCont.Controls.Add(Me.lblTypePanel)
		Me.fraEdgeCont.Controls.Add(Me.ImgTplx)
		Me.fraEdgeCont.Controls.Add(Me.ImgLfly)
		Me.fraEdgeCont.Controls.Add(Me.ImgBtnlx)
		Me.fraEdgeCont.Controls.Add(Me.ImgRtly)
		Me.fraEdgeCont.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraEdgeCont.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraEdgeCont.Location = New System.Drawing.Point(0, 96)
		Me.fraEdgeCont.Name = "fraEdgeCont"
		Me.fraEdgeCont.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraEdgeCont.Size = New System.Drawing.Size(273, 193)
		Me.fraEdgeCont.TabIndex = 4
		Me.fraEdgeCont.TabStop = False
		Me.fraEdgeCont.Text = "Edge Conditions"
		Me.pnlBtm.Location = New System.Drawing.Point(88, 151)
		Me.pnlBtm.Name = "pnlBtm"
		Me.pnlBtm.Size = New System.Drawing.Size(102, 10)
		Me.pnlBtm.TabIndex = 41
		Me.pnlTp.Location = New System.Drawing.Point(88, 48)
		Me.pnlTp.Name = "pnlTp"
		Me.pnlTp.Size = New System.Drawing.Size(102, 10)
		Me.pnlTp.TabIndex = 40
		Me.pnlRt.Location = New System.Drawing.Point(180, 48)
		Me.pnlRt.Name = "pnlRt"
		Me.pnlRt.Size = New System.Drawing.Size(10, 113)
		Me.pnlRt.TabIndex = 44
		Me.pnlLf.Location = New System.Drawing.Point(88, 48)
		Me.pnlLf.Name = "pnlLf"
		Me.pnlLf.Size = New System.Drawing.Size(10, 113)
		Me.pnlLf.TabIndex = 42
		Me.chkTp.AutoSize = True
		Me.chkTp.Location = New System.Drawing.Point(110, 33)
		Me.chkTp.Name = "chkTp"
		Me.chkTp.Size = New System.Drawing.Size(44, 18)
		Me.chkTp.TabIndex = 39
		Me.chkTp.Text = "Top"
		Me.chkTp.UseVisualStyleBackColor = True
		Me.chkBtm.AutoSize = True
		Me.chkBtm.Location = New System.Drawing.Point(110, 167)
		Me.chkBtm.Name = "chkBtm"
		Me.chkBtm.Size = New System.Drawing.Size(59, 18)
		Me.chkBtm.TabIndex = 38
		Me.chkBtm.Text = "Bottom"
		Me.chkBtm.UseVisualStyleBackColor = True
		Me.chkRt.AutoSize = True
		Me.chkRt.Location = New System.Drawing.Point(193, 90)
		Me.chkRt.Name = "chkRt"
		Me.chkRt.Size = New System.Drawing.Size(50, 18)
		Me.chkRt.TabIndex = 37
		Me.chkRt.Text = "Right"
		Me.chkRt.UseVisualStyleBackColor = True
		Me.chkLf.AutoSize = True
		Me.chkLf.Location = New System.Drawing.Point(37, 90)
		Me.chkLf.Name = "chkLf"
		Me.chkLf.Size = New System.Drawing.Size(45, 18)
		Me.chkLf.TabIndex = 36
		Me.chkLf.Text = "Left"
		Me.chkLf.UseVisualStyleBackColor = True
		Me.lblTypePanel.AutoSize = True
		Me.lblTypePanel.BackColor = System.Drawing.SystemColors.Control
		Me.lblTypePanel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTypePanel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTypePanel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTypePanel.Location = New System.Drawing.Point(8, 16)
		Me.lblTypePanel.Name = "lblTypePanel"
		Me.lblTypePanel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTypePanel.Size = New System.Drawing.Size(112, 14)
		Me.lblTypePanel.TabIndex = 23
		Me.lblTypePanel.Text = "Four edge continuous"
		Me.txtSlabRef.AcceptsReturn = True
		Me.txtSlabRef.BackColor = System.Drawing.Color.White
		Me.txtSlabRef.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSlabRef.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSlabRef.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSlabRef.Location = New System.Drawing.Point(280, 24)
		Me.txtSlabRef.MaxLength = 0
		Me.txtSlabRef.Name = "txtSlabRef"
		Me.txtSlabRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSlabRef.Size = New System.Drawing.Size(177, 20)
		Me.txtSlabRef.TabIndex = 5
		Me.txtSlabRef.Tag = "Slab reference"
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(312, 232)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(113, 25)
		Me.cmdOK.TabIndex = 13
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.rbRSlab)
		Me.Frame3.Controls.Add(Me.rbSSlab)
		Me.Frame3.Controls.Add(Me.rbCantSlab)
		Me.Frame3.Controls.Add(Me.rbContSlab)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(0, 0)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(273, 89)
		Me.Frame3.TabIndex = 14
		Me.Frame3.TabStop = False
		Me.Frame3.Tag = "Select type of slab"
		Me.Frame3.Text = "Type of Slab"
		Me.rbRSlab.BackColor = System.Drawing.SystemColors.Control
		Me.rbRSlab.Checked = True
		Me.rbRSlab.Cursor = System.Windows.Forms.Cursors.Default
		Me.rbRSlab.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbRSlab.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbRSlab.Location = New System.Drawing.Point(8, 16)
		Me.rbRSlab.Name = "rbRSlab"
		Me.rbRSlab.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rbRSlab.Size = New System.Drawing.Size(105, 17)
		Me.rbRSlab.TabIndex = 0
		Me.rbRSlab.TabStop = True
		Me.rbRSlab.Tag = "Two way slab"
		Me.rbRSlab.Text = "Restra&ined Slab"
		Me.rbRSlab.UseVisualStyleBackColor = False
		Me.rbSSlab.BackColor = System.Drawing.SystemColors.Control
		Me.rbSSlab.Cursor = System.Windows.Forms.Cursors.Default
		Me.rbSSlab.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbSSlab.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbSSlab.Location = New System.Drawing.Point(8, 40)
		Me.rbSSlab.Name = "rbSSlab"
		Me.rbSSlab.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rbSSlab.Size = New System.Drawing.Size(161, 17)
		Me.rbSSlab.TabIndex = 1
		Me.rbSSlab.Tag = "Two and one way slab"
		Me.rbSSlab.Text = "Simply Supported Sla&b"
		Me.rbSSlab.UseVisualStyleBackColor = False
		Me.rbCantSlab.BackColor = System.Drawing.SystemColors.Control
		Me.rbCantSlab.Cursor = System.Windows.Forms.Cursors.Default
		Me.rbCantSlab.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbCantSlab.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbCantSlab.Location = New System.Drawing.Point(8, 64)
		Me.rbCantSlab.Name = "rbCantSlab"
		Me.rbCantSlab.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rbCantSlab.Size = New System.Drawing.Size(97, 17)
		Me.rbCantSlab.TabIndex = 2
		Me.rbCantSlab.Tag = "One way slab only"
		Me.rbCantSlab.Text = "C&antilever Slab "
		Me.rbCantSlab.UseVisualStyleBackColor = False
		Me.rbContSlab.BackColor = System.Drawing.SystemColors.Control
		Me.rbContSlab.Cursor = System.Windows.Forms.Cursors.Default
		Me.rbContSlab.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbContSlab.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbContSlab.Location = New System.Drawing.Point(136, 16)
		Me.rbContSlab.Name = "rbContSlab"
		Me.rbContSlab.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rbContSlab.Size = New System.Drawing.Size(119, 17)
		Me.rbContSlab.TabIndex = 3
		Me.rbContSlab.TabStop = True
		Me.rbContSlab.Tag = " One way slab only"
		Me.rbContSlab.Text = "Continuous S&lab "
		Me.rbContSlab.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(312, 264)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(113, 25)
		Me.cmdCancel.TabIndex = 15
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.lblDistX.AutoSize = True
		Me.lblDistX.BackColor = System.Drawing.SystemColors.Control
		Me.lblDistX.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDistX.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDistX.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDistX.Location = New System.Drawing.Point(280, 208)
		Me.lblDistX.Name = "lblDistX"
		Me.lblDistX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDistX.Size = New System.Drawing.Size(87, 14)
		Me.lblDistX.TabIndex = 25
		Me.lblDistX.Text = "from left support"
		Me.lblDistX.Visible = False
		Me.lblPoint.AutoSize = True
		Me.lblPoint.BackColor = System.Drawing.SystemColors.Control
		Me.lblPoint.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPoint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPoint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPoint.Location = New System.Drawing.Point(280, 168)
		Me.lblPoint.Name = "lblPoint"
		Me.lblPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPoint.Size = New System.Drawing.Size(124, 14)
		Me.lblPoint.TabIndex = 22
		Me.lblPoint.Text = "Point Load (kN/m) IL, DL "
		Me.lblPoint.Visible = False
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(280, 128)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(59, 14)
		Me.Label6.TabIndex = 21
		Me.Label6.Text = "Thick (mm)"
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(376, 88)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(34, 14)
		Me.Label5.TabIndex = 20
		Me.Label5.Text = "ly (m)"
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(280, 88)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(34, 14)
		Me.Label4.TabIndex = 19
		Me.Label4.Text = "lx (m)"
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(280, 8)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(82, 14)
		Me.Label3.TabIndex = 18
		Me.Label3.Text = "Slab Reference"
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(376, 48)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(58, 14)
		Me.Label2.TabIndex = 17
		Me.Label2.Text = "DL (kN/m²)"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(280, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(53, 14)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "IL (kN/m²)"
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(462, 297)
		Me.ControlBox = False
		Me.Controls.Add(Me.txtDistPt)
		Me.Controls.Add(Me.fraEdgeCont)
		Me.Controls.Add(Me.cmbThick)
		Me.Controls.Add(Me.cmbly)
		Me.Controls.Add(Me.cmblx)
		Me.Controls.Add(Me.cmbDL)
		Me.Controls.Add(Me.cmbIL)
		Me.Controls.Add(Me.txtPointIL)
		Me.Controls.Add(Me.txtPointDL)
		Me.Controls.Add(Me.txtSlabRef)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.lblDistX)
		Me.Controls.Add(Me.lblPoint)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmData"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Input Data"
		CType(Me.ImgLfly, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgBtnlx, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgRtly, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgTplx, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraEdgeCont.ResumeLayout(False)
		Me.fraEdgeCont.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents chkLf As System.Windows.Forms.CheckBox
	Friend WithEvents pnlLf As System.Windows.Forms.Panel
	Friend WithEvents pnlBtm As System.Windows.Forms.Panel
	Friend WithEvents pnlTp As System.Windows.Forms.Panel
	Friend WithEvents chkTp As System.Windows.Forms.CheckBox
	Friend WithEvents chkBtm As System.Windows.Forms.CheckBox
	Friend WithEvents chkRt As System.Windows.Forms.CheckBox
	Friend WithEvents pnlRt As System.Windows.Forms.Panel
	Public WithEvents ImgTplx As System.Windows.Forms.PictureBox
	Public WithEvents ImgLfly As System.Windows.Forms.PictureBox
	Public WithEvents ImgBtnlx As System.Windows.Forms.PictureBox
	Public WithEvents ImgRtly As System.Windows.Forms.PictureBox
#End Region 
End Class
