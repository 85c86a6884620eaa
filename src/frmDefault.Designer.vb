<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDefault
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		AssignInitialData()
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
	Public WithEvents cmdDefault As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents txtBRCfy As System.Windows.Forms.TextBox
	Public WithEvents txtYfy As System.Windows.Forms.TextBox
	Public WithEvents txtRfy As System.Windows.Forms.TextBox
	Public WithEvents txtBRCAsmax As System.Windows.Forms.TextBox
	Public WithEvents txtYAsmax As System.Windows.Forms.TextBox
	Public WithEvents txtRAsmax As System.Windows.Forms.TextBox
	Public WithEvents txtBRCAsmin As System.Windows.Forms.TextBox
	Public WithEvents txtYAsmin As System.Windows.Forms.TextBox
	Public WithEvents txtRAsmin As System.Windows.Forms.TextBox
	Public WithEvents txtfcu As System.Windows.Forms.TextBox
	Public WithEvents txtDensity As System.Windows.Forms.TextBox
	Public WithEvents txtCover As System.Windows.Forms.TextBox
	Public WithEvents txtSpcMax As System.Windows.Forms.TextBox
	Public WithEvents txtSpcMin As System.Windows.Forms.TextBox
	Public WithEvents txtLFIL As System.Windows.Forms.TextBox
	Public WithEvents txtLFDL As System.Windows.Forms.TextBox
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtBRCfy = New System.Windows.Forms.TextBox
		Me.txtYfy = New System.Windows.Forms.TextBox
		Me.txtRfy = New System.Windows.Forms.TextBox
		Me.txtBRCAsmax = New System.Windows.Forms.TextBox
		Me.txtYAsmax = New System.Windows.Forms.TextBox
		Me.txtRAsmax = New System.Windows.Forms.TextBox
		Me.txtBRCAsmin = New System.Windows.Forms.TextBox
		Me.txtYAsmin = New System.Windows.Forms.TextBox
		Me.txtRAsmin = New System.Windows.Forms.TextBox
		Me.txtfcu = New System.Windows.Forms.TextBox
		Me.txtDensity = New System.Windows.Forms.TextBox
		Me.txtCover = New System.Windows.Forms.TextBox
		Me.txtSpcMax = New System.Windows.Forms.TextBox
		Me.txtSpcMin = New System.Windows.Forms.TextBox
		Me.txtLFIL = New System.Windows.Forms.TextBox
		Me.txtLFDL = New System.Windows.Forms.TextBox
		Me.cmdDefault = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.chkShowGraphicLoad = New System.Windows.Forms.CheckBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtBRCfy
		'
		Me.txtBRCfy.AcceptsReturn = True
		Me.txtBRCfy.BackColor = System.Drawing.SystemColors.Window
		Me.txtBRCfy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBRCfy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBRCfy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBRCfy.Location = New System.Drawing.Point(240, 216)
		Me.txtBRCfy.MaxLength = 0
		Me.txtBRCfy.Name = "txtBRCfy"
		Me.txtBRCfy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBRCfy.Size = New System.Drawing.Size(57, 20)
		Me.txtBRCfy.TabIndex = 26
		Me.txtBRCfy.Text = "485"
		Me.ToolTip1.SetToolTip(Me.txtBRCfy, "Characteristic strength of steel fabric mesh ")
		'
		'txtYfy
		'
		Me.txtYfy.AcceptsReturn = True
		Me.txtYfy.BackColor = System.Drawing.SystemColors.Window
		Me.txtYfy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYfy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtYfy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYfy.Location = New System.Drawing.Point(240, 192)
		Me.txtYfy.MaxLength = 0
		Me.txtYfy.Name = "txtYfy"
		Me.txtYfy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYfy.Size = New System.Drawing.Size(57, 20)
		Me.txtYfy.TabIndex = 25
		Me.txtYfy.Text = "410"
		Me.ToolTip1.SetToolTip(Me.txtYfy, "Characteristic strength of high yield steel")
		'
		'txtRfy
		'
		Me.txtRfy.AcceptsReturn = True
		Me.txtRfy.BackColor = System.Drawing.SystemColors.Window
		Me.txtRfy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRfy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRfy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRfy.Location = New System.Drawing.Point(240, 168)
		Me.txtRfy.MaxLength = 0
		Me.txtRfy.Name = "txtRfy"
		Me.txtRfy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRfy.Size = New System.Drawing.Size(57, 20)
		Me.txtRfy.TabIndex = 24
		Me.txtRfy.Text = "250"
		Me.ToolTip1.SetToolTip(Me.txtRfy, "Characteristic strength of mild steel")
		'
		'txtBRCAsmax
		'
		Me.txtBRCAsmax.AcceptsReturn = True
		Me.txtBRCAsmax.BackColor = System.Drawing.SystemColors.Window
		Me.txtBRCAsmax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBRCAsmax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBRCAsmax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBRCAsmax.Location = New System.Drawing.Point(176, 216)
		Me.txtBRCAsmax.MaxLength = 0
		Me.txtBRCAsmax.Name = "txtBRCAsmax"
		Me.txtBRCAsmax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBRCAsmax.Size = New System.Drawing.Size(57, 20)
		Me.txtBRCAsmax.TabIndex = 23
		Me.txtBRCAsmax.Text = "4"
		Me.ToolTip1.SetToolTip(Me.txtBRCAsmax, "Maximum percentages of steel fabric mesh ")
		'
		'txtYAsmax
		'
		Me.txtYAsmax.AcceptsReturn = True
		Me.txtYAsmax.BackColor = System.Drawing.SystemColors.Window
		Me.txtYAsmax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYAsmax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtYAsmax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYAsmax.Location = New System.Drawing.Point(176, 192)
		Me.txtYAsmax.MaxLength = 0
		Me.txtYAsmax.Name = "txtYAsmax"
		Me.txtYAsmax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYAsmax.Size = New System.Drawing.Size(57, 20)
		Me.txtYAsmax.TabIndex = 22
		Me.txtYAsmax.Text = "4"
		Me.ToolTip1.SetToolTip(Me.txtYAsmax, "Maximum percentages of high yield steel")
		'
		'txtRAsmax
		'
		Me.txtRAsmax.AcceptsReturn = True
		Me.txtRAsmax.BackColor = System.Drawing.SystemColors.Window
		Me.txtRAsmax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRAsmax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRAsmax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRAsmax.Location = New System.Drawing.Point(176, 168)
		Me.txtRAsmax.MaxLength = 0
		Me.txtRAsmax.Name = "txtRAsmax"
		Me.txtRAsmax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRAsmax.Size = New System.Drawing.Size(57, 20)
		Me.txtRAsmax.TabIndex = 21
		Me.txtRAsmax.Text = "4"
		Me.ToolTip1.SetToolTip(Me.txtRAsmax, "Maximum percentages of mild steel")
		'
		'txtBRCAsmin
		'
		Me.txtBRCAsmin.AcceptsReturn = True
		Me.txtBRCAsmin.BackColor = System.Drawing.SystemColors.Window
		Me.txtBRCAsmin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBRCAsmin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBRCAsmin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBRCAsmin.Location = New System.Drawing.Point(112, 216)
		Me.txtBRCAsmin.MaxLength = 0
		Me.txtBRCAsmin.Name = "txtBRCAsmin"
		Me.txtBRCAsmin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBRCAsmin.Size = New System.Drawing.Size(57, 20)
		Me.txtBRCAsmin.TabIndex = 20
		Me.txtBRCAsmin.Text = "0.123"
		Me.ToolTip1.SetToolTip(Me.txtBRCAsmin, "Minimum percentages of steel fabric mesh ")
		'
		'txtYAsmin
		'
		Me.txtYAsmin.AcceptsReturn = True
		Me.txtYAsmin.BackColor = System.Drawing.SystemColors.Window
		Me.txtYAsmin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYAsmin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtYAsmin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYAsmin.Location = New System.Drawing.Point(112, 192)
		Me.txtYAsmin.MaxLength = 0
		Me.txtYAsmin.Name = "txtYAsmin"
		Me.txtYAsmin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYAsmin.Size = New System.Drawing.Size(57, 20)
		Me.txtYAsmin.TabIndex = 19
		Me.txtYAsmin.Text = "0.146"
		Me.ToolTip1.SetToolTip(Me.txtYAsmin, "Minimum percentages of high yield steel")
		'
		'txtRAsmin
		'
		Me.txtRAsmin.AcceptsReturn = True
		Me.txtRAsmin.BackColor = System.Drawing.SystemColors.Window
		Me.txtRAsmin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRAsmin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRAsmin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRAsmin.Location = New System.Drawing.Point(112, 168)
		Me.txtRAsmin.MaxLength = 0
		Me.txtRAsmin.Name = "txtRAsmin"
		Me.txtRAsmin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRAsmin.Size = New System.Drawing.Size(57, 20)
		Me.txtRAsmin.TabIndex = 18
		Me.txtRAsmin.Text = "0.24"
		Me.ToolTip1.SetToolTip(Me.txtRAsmin, "Minimum percentages of mild steel")
		'
		'txtfcu
		'
		Me.txtfcu.AcceptsReturn = True
		Me.txtfcu.BackColor = System.Drawing.SystemColors.Window
		Me.txtfcu.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtfcu.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtfcu.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtfcu.Location = New System.Drawing.Point(120, 112)
		Me.txtfcu.MaxLength = 0
		Me.txtfcu.Name = "txtfcu"
		Me.txtfcu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtfcu.Size = New System.Drawing.Size(57, 20)
		Me.txtfcu.TabIndex = 17
		Me.txtfcu.Text = "25"
		Me.ToolTip1.SetToolTip(Me.txtfcu, "Characteristic strength of concrete")
		'
		'txtDensity
		'
		Me.txtDensity.AcceptsReturn = True
		Me.txtDensity.BackColor = System.Drawing.SystemColors.Window
		Me.txtDensity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDensity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDensity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDensity.Location = New System.Drawing.Point(120, 88)
		Me.txtDensity.MaxLength = 0
		Me.txtDensity.Name = "txtDensity"
		Me.txtDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDensity.Size = New System.Drawing.Size(57, 20)
		Me.txtDensity.TabIndex = 16
		Me.txtDensity.Text = "24"
		Me.ToolTip1.SetToolTip(Me.txtDensity, "Concrete density")
		'
		'txtCover
		'
		Me.txtCover.AcceptsReturn = True
		Me.txtCover.BackColor = System.Drawing.SystemColors.Window
		Me.txtCover.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCover.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCover.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCover.Location = New System.Drawing.Point(120, 64)
		Me.txtCover.MaxLength = 0
		Me.txtCover.Name = "txtCover"
		Me.txtCover.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCover.Size = New System.Drawing.Size(57, 20)
		Me.txtCover.TabIndex = 15
		Me.txtCover.Text = "25"
		Me.ToolTip1.SetToolTip(Me.txtCover, "Concrete cover to reinforcements (excluding links)")
		'
		'txtSpcMax
		'
		Me.txtSpcMax.AcceptsReturn = True
		Me.txtSpcMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtSpcMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSpcMax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSpcMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpcMax.Location = New System.Drawing.Point(120, 40)
		Me.txtSpcMax.MaxLength = 0
		Me.txtSpcMax.Name = "txtSpcMax"
		Me.txtSpcMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSpcMax.Size = New System.Drawing.Size(57, 20)
		Me.txtSpcMax.TabIndex = 14
		Me.txtSpcMax.Text = "250"
		Me.ToolTip1.SetToolTip(Me.txtSpcMax, "Maximum bars spacing")
		'
		'txtSpcMin
		'
		Me.txtSpcMin.AcceptsReturn = True
		Me.txtSpcMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtSpcMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSpcMin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSpcMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpcMin.Location = New System.Drawing.Point(120, 16)
		Me.txtSpcMin.MaxLength = 0
		Me.txtSpcMin.Name = "txtSpcMin"
		Me.txtSpcMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSpcMin.Size = New System.Drawing.Size(57, 20)
		Me.txtSpcMin.TabIndex = 13
		Me.txtSpcMin.Text = "25"
		Me.ToolTip1.SetToolTip(Me.txtSpcMin, "Minimun bars spacing")
		'
		'txtLFIL
		'
		Me.txtLFIL.AcceptsReturn = True
		Me.txtLFIL.BackColor = System.Drawing.SystemColors.Window
		Me.txtLFIL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLFIL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLFIL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLFIL.Location = New System.Drawing.Point(256, 40)
		Me.txtLFIL.MaxLength = 0
		Me.txtLFIL.Name = "txtLFIL"
		Me.txtLFIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLFIL.Size = New System.Drawing.Size(57, 20)
		Me.txtLFIL.TabIndex = 32
		Me.txtLFIL.Text = "1.6"
		Me.ToolTip1.SetToolTip(Me.txtLFIL, "Live Load Factor")
		'
		'txtLFDL
		'
		Me.txtLFDL.AcceptsReturn = True
		Me.txtLFDL.BackColor = System.Drawing.SystemColors.Window
		Me.txtLFDL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLFDL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLFDL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLFDL.Location = New System.Drawing.Point(256, 16)
		Me.txtLFDL.MaxLength = 0
		Me.txtLFDL.Name = "txtLFDL"
		Me.txtLFDL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLFDL.Size = New System.Drawing.Size(57, 20)
		Me.txtLFDL.TabIndex = 31
		Me.txtLFDL.Text = "1.4"
		Me.ToolTip1.SetToolTip(Me.txtLFDL, "Dead Load Factor")
		'
		'cmdDefault
		'
		Me.cmdDefault.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefault.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDefault.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDefault.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefault.Location = New System.Drawing.Point(16, 272)
		Me.cmdDefault.Name = "cmdDefault"
		Me.cmdDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDefault.Size = New System.Drawing.Size(81, 33)
		Me.cmdDefault.TabIndex = 33
		Me.cmdDefault.Text = "Default"
		Me.cmdDefault.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(120, 272)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 33)
		Me.cmdOK.TabIndex = 27
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.chkShowGraphicLoad)
		Me.Frame2.Controls.Add(Me.txtLFIL)
		Me.Frame2.Controls.Add(Me.txtLFDL)
		Me.Frame2.Controls.Add(Me.Label14)
		Me.Frame2.Controls.Add(Me.Label13)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Controls.Add(Me.Label2)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.Label6)
		Me.Frame2.Controls.Add(Me.Label7)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 0)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(321, 137)
		Me.Frame2.TabIndex = 7
		Me.Frame2.TabStop = False
		'
		'chkShowGraphicLoad
		'
		Me.chkShowGraphicLoad.AutoSize = True
		Me.chkShowGraphicLoad.Location = New System.Drawing.Point(179, 66)
		Me.chkShowGraphicLoad.Name = "chkShowGraphicLoad"
		Me.chkShowGraphicLoad.Size = New System.Drawing.Size(82, 18)
		Me.chkShowGraphicLoad.TabIndex = 34
		Me.chkShowGraphicLoad.Text = "Show Load"
		Me.chkShowGraphicLoad.UseVisualStyleBackColor = True
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(176, 40)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(81, 17)
		Me.Label14.TabIndex = 30
		Me.Label14.Text = "Load Factor -IL"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(176, 16)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(85, 17)
		Me.Label13.TabIndex = 29
		Me.Label13.Text = "Load Factor -DL"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(92, 14)
		Me.Label1.TabIndex = 12
		Me.Label1.Text = "Min Spacing (mm)"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(96, 14)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "Max Spacing (mm)"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 64)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(63, 14)
		Me.Label5.TabIndex = 10
		Me.Label5.Text = "Cover (mm)"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 88)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(110, 14)
		Me.Label6.TabIndex = 9
		Me.Label6.Text = "Conc Density (kg/m3)"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 112)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(64, 14)
		Me.Label7.TabIndex = 8
		Me.Label7.Text = "fcu (N/mm²)"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.Label11)
		Me.Frame1.Controls.Add(Me.Label10)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 136)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(321, 129)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Type Reinf"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(104, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(45, 13)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Asmin (%)"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(168, 16)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(48, 13)
		Me.Label4.TabIndex = 5
		Me.Label4.Text = "Asmax (%)"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(232, 16)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(49, 13)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "fy (N/mm²)"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(8, 80)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(92, 29)
		Me.Label11.TabIndex = 3
		Me.Label11.Text = "BRC (Steel Fabric Mesh)"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 56)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(99, 14)
		Me.Label10.TabIndex = 2
		Me.Label10.Text = "T (High Yield Steel)"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 32)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(70, 14)
		Me.Label9.TabIndex = 1
		Me.Label9.Text = "R (Mild Steel)"
		'
		'frmDefault
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(334, 316)
		Me.Controls.Add(Me.cmdDefault)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.txtBRCfy)
		Me.Controls.Add(Me.txtYfy)
		Me.Controls.Add(Me.txtRfy)
		Me.Controls.Add(Me.txtBRCAsmax)
		Me.Controls.Add(Me.txtYAsmax)
		Me.Controls.Add(Me.txtRAsmax)
		Me.Controls.Add(Me.txtBRCAsmin)
		Me.Controls.Add(Me.txtYAsmin)
		Me.Controls.Add(Me.txtRAsmin)
		Me.Controls.Add(Me.txtfcu)
		Me.Controls.Add(Me.txtDensity)
		Me.Controls.Add(Me.txtCover)
		Me.Controls.Add(Me.txtSpcMax)
		Me.Controls.Add(Me.txtSpcMin)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDefault"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Default Data"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents chkShowGraphicLoad As System.Windows.Forms.CheckBox
#End Region 
End Class
