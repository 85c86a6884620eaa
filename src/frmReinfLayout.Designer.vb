<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReinfLayout
#Region "Windows Form Designer generated code "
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
	Public WithEvents chkAutoDesign As System.Windows.Forms.CheckBox
	Public WithEvents chkMultipleSpacing As System.Windows.Forms.CheckBox
	Public WithEvents btnOK As System.Windows.Forms.Button
	Public WithEvents chkCombReinf As System.Windows.Forms.CheckBox
	Public WithEvents chkMultipleSize As System.Windows.Forms.CheckBox
	Public WithEvents cmbMidSpcSec As System.Windows.Forms.ComboBox
	Public WithEvents cmbMidType As System.Windows.Forms.ComboBox
	Public WithEvents lstMidSpan As System.Windows.Forms.ListBox
	Public WithEvents cmbMidSpcMain As System.Windows.Forms.ComboBox
	Public WithEvents lblMdXA As System.Windows.Forms.Label
	Public WithEvents lblMidBars As System.Windows.Forms.Label
	Public WithEvents fraMid As System.Windows.Forms.GroupBox
	Public WithEvents cmbBtmSpcSec As System.Windows.Forms.ComboBox
	Public WithEvents cmbBottomType As System.Windows.Forms.ComboBox
	Public WithEvents lstBottomSup As System.Windows.Forms.ListBox
	Public WithEvents cmbBtmSpcMain As System.Windows.Forms.ComboBox
	Public WithEvents lblBtmA As System.Windows.Forms.Label
	Public WithEvents lblBtmBars As System.Windows.Forms.Label
	Public WithEvents fraBottom As System.Windows.Forms.GroupBox
	Public WithEvents cmbTpSpcSec As System.Windows.Forms.ComboBox
	Public WithEvents cmbTopType As System.Windows.Forms.ComboBox
	Public WithEvents lstTopSup As System.Windows.Forms.ListBox
	Public WithEvents cmbTpSpcMain As System.Windows.Forms.ComboBox
	Public WithEvents lblTpA As System.Windows.Forms.Label
	Public WithEvents lblTpBars As System.Windows.Forms.Label
	Public WithEvents fraTop As System.Windows.Forms.GroupBox
	Public WithEvents cmbRtSpcSec As System.Windows.Forms.ComboBox
	Public WithEvents cmbRightType As System.Windows.Forms.ComboBox
	Public WithEvents cmbRtSpcMain As System.Windows.Forms.ComboBox
	Public WithEvents lstRightSup As System.Windows.Forms.ListBox
	Public WithEvents lblRtA As System.Windows.Forms.Label
	Public WithEvents lblRtBars As System.Windows.Forms.Label
	Public WithEvents fraRight As System.Windows.Forms.GroupBox
	Public WithEvents cmbLeftSpcSec As System.Windows.Forms.ComboBox
	Public WithEvents cmbLeftType As System.Windows.Forms.ComboBox
	Public WithEvents cmbLeftSpcMain As System.Windows.Forms.ComboBox
	Public WithEvents lstLeftSup As System.Windows.Forms.ListBox
	Public WithEvents lblLfA As System.Windows.Forms.Label
	Public WithEvents lblLfBars As System.Windows.Forms.Label
	Public WithEvents fraLeft As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents ShpLf As System.Windows.Forms.Label
	Public WithEvents ShpTp As System.Windows.Forms.Label
	Public WithEvents ShpBtm As System.Windows.Forms.Label
	Public WithEvents shpMid As System.Windows.Forms.Label
	Public WithEvents LnBtnInlx As System.Windows.Forms.Label
	Public WithEvents LnRtInly As System.Windows.Forms.Label
	Public WithEvents LnTpInlx As System.Windows.Forms.Label
	Public WithEvents LnLfInly As System.Windows.Forms.Label
	Public WithEvents lblTypePanel As System.Windows.Forms.Label
	Public WithEvents fraEdgeCont As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.chkCombReinf = New System.Windows.Forms.CheckBox
		Me.chkMultipleSize = New System.Windows.Forms.CheckBox
		Me.cmbMidSpcSec = New System.Windows.Forms.ComboBox
		Me.cmbMidType = New System.Windows.Forms.ComboBox
		Me.lstMidSpan = New System.Windows.Forms.ListBox
		Me.cmbMidSpcMain = New System.Windows.Forms.ComboBox
		Me.lblMdXA = New System.Windows.Forms.Label
		Me.cmbBtmSpcSec = New System.Windows.Forms.ComboBox
		Me.cmbBottomType = New System.Windows.Forms.ComboBox
		Me.lstBottomSup = New System.Windows.Forms.ListBox
		Me.cmbBtmSpcMain = New System.Windows.Forms.ComboBox
		Me.lblBtmA = New System.Windows.Forms.Label
		Me.cmbTpSpcSec = New System.Windows.Forms.ComboBox
		Me.cmbTopType = New System.Windows.Forms.ComboBox
		Me.lstTopSup = New System.Windows.Forms.ListBox
		Me.cmbTpSpcMain = New System.Windows.Forms.ComboBox
		Me.lblTpA = New System.Windows.Forms.Label
		Me.cmbRtSpcSec = New System.Windows.Forms.ComboBox
		Me.cmbRightType = New System.Windows.Forms.ComboBox
		Me.cmbRtSpcMain = New System.Windows.Forms.ComboBox
		Me.lstRightSup = New System.Windows.Forms.ListBox
		Me.lblRtA = New System.Windows.Forms.Label
		Me.cmbLeftSpcSec = New System.Windows.Forms.ComboBox
		Me.cmbLeftType = New System.Windows.Forms.ComboBox
		Me.cmbLeftSpcMain = New System.Windows.Forms.ComboBox
		Me.lstLeftSup = New System.Windows.Forms.ListBox
		Me.lblLfA = New System.Windows.Forms.Label
		Me.chkAutoDesign = New System.Windows.Forms.CheckBox
		Me.chkMultipleSpacing = New System.Windows.Forms.CheckBox
		Me.btnOK = New System.Windows.Forms.Button
		Me.fraMid = New System.Windows.Forms.GroupBox
		Me.lblMidBars = New System.Windows.Forms.Label
		Me.fraBottom = New System.Windows.Forms.GroupBox
		Me.lblBtmBars = New System.Windows.Forms.Label
		Me.fraTop = New System.Windows.Forms.GroupBox
		Me.lblTpBars = New System.Windows.Forms.Label
		Me.fraRight = New System.Windows.Forms.GroupBox
		Me.lblRtBars = New System.Windows.Forms.Label
		Me.fraLeft = New System.Windows.Forms.GroupBox
		Me.lblLfBars = New System.Windows.Forms.Label
		Me.fraEdgeCont = New System.Windows.Forms.GroupBox
		Me.lblRt = New System.Windows.Forms.Label
		Me.lblLf = New System.Windows.Forms.Label
		Me.lblBtm = New System.Windows.Forms.Label
		Me.lblTp = New System.Windows.Forms.Label
		Me.ShpRt = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Line2 = New System.Windows.Forms.Label
		Me.Line1 = New System.Windows.Forms.Label
		Me.ShpLf = New System.Windows.Forms.Label
		Me.ShpTp = New System.Windows.Forms.Label
		Me.ShpBtm = New System.Windows.Forms.Label
		Me.shpMid = New System.Windows.Forms.Label
		Me.LnBtnInlx = New System.Windows.Forms.Label
		Me.LnRtInly = New System.Windows.Forms.Label
		Me.LnTpInlx = New System.Windows.Forms.Label
		Me.LnLfInly = New System.Windows.Forms.Label
		Me.lblTypePanel = New System.Windows.Forms.Label
		Me.fraMid.SuspendLayout()
		Me.fraBottom.SuspendLayout()
		Me.fraTop.SuspendLayout()
		Me.fraRight.SuspendLayout()
		Me.fraLeft.SuspendLayout()
		Me.fraEdgeCont.SuspendLayout()
		Me.SuspendLayout()
		Me.chkCombReinf.BackColor = System.Drawing.SystemColors.Control
		Me.chkCombReinf.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCombReinf.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkCombReinf.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCombReinf.Location = New System.Drawing.Point(424, 32)
		Me.chkCombReinf.Name = "chkCombReinf"
		Me.chkCombReinf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCombReinf.Size = New System.Drawing.Size(177, 33)
		Me.chkCombReinf.TabIndex = 28
		Me.chkCombReinf.Text = "T&racking Multiple for Type of Bars"
		Me.ToolTip1.SetToolTip(Me.chkCombReinf, "Multi selection of type of reinforcement")
		Me.chkCombReinf.UseVisualStyleBackColor = False
		Me.chkMultipleSize.BackColor = System.Drawing.SystemColors.Control
		Me.chkMultipleSize.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMultipleSize.Enabled = False
		Me.chkMultipleSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkMultipleSize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMultipleSize.Location = New System.Drawing.Point(424, 64)
		Me.chkMultipleSize.Name = "chkMultipleSize"
		Me.chkMultipleSize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMultipleSize.Size = New System.Drawing.Size(177, 17)
		Me.chkMultipleSize.TabIndex = 22
		Me.chkMultipleSize.Text = "&Tracking Multiple for Bars Size"
		Me.ToolTip1.SetToolTip(Me.chkMultipleSize, "Multi selection of bars size")
		Me.chkMultipleSize.UseVisualStyleBackColor = False
		Me.cmbMidSpcSec.BackColor = System.Drawing.SystemColors.Window
		Me.cmbMidSpcSec.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbMidSpcSec.Enabled = False
		Me.cmbMidSpcSec.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMidSpcSec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbMidSpcSec.Location = New System.Drawing.Point(8, 152)
		Me.cmbMidSpcSec.Name = "cmbMidSpcSec"
		Me.cmbMidSpcSec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbMidSpcSec.Size = New System.Drawing.Size(105, 22)
		Me.cmbMidSpcSec.TabIndex = 33
		Me.ToolTip1.SetToolTip(Me.cmbMidSpcSec, "Input secondary bar spacing at mid span")
		Me.cmbMidType.BackColor = System.Drawing.SystemColors.Window
		Me.cmbMidType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbMidType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbMidType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMidType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbMidType.Items.AddRange(New Object() {"Mild Steel", "High Yield Steel", "Sqr Mesh", "Rect Mesh", "Long Mesh", "Small Sqr Mesh"})
		Me.cmbMidType.Location = New System.Drawing.Point(8, 16)
		Me.cmbMidType.Name = "cmbMidType"
		Me.cmbMidType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbMidType.Size = New System.Drawing.Size(105, 22)
		Me.cmbMidType.TabIndex = 26
		Me.ToolTip1.SetToolTip(Me.cmbMidType, "Type of bars")
		Me.lstMidSpan.BackColor = System.Drawing.SystemColors.Window
		Me.lstMidSpan.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstMidSpan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstMidSpan.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstMidSpan.ItemHeight = 14
		Me.lstMidSpan.Location = New System.Drawing.Point(8, 72)
		Me.lstMidSpan.Name = "lstMidSpan"
		Me.lstMidSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstMidSpan.Size = New System.Drawing.Size(105, 46)
		Me.lstMidSpan.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me.lstMidSpan, "Available Mid span bars size")
		Me.cmbMidSpcMain.BackColor = System.Drawing.SystemColors.Window
		Me.cmbMidSpcMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbMidSpcMain.Enabled = False
		Me.cmbMidSpcMain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMidSpcMain.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbMidSpcMain.Location = New System.Drawing.Point(8, 128)
		Me.cmbMidSpcMain.Name = "cmbMidSpcMain"
		Me.cmbMidSpcMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbMidSpcMain.Size = New System.Drawing.Size(105, 22)
		Me.cmbMidSpcMain.TabIndex = 10
		Me.ToolTip1.SetToolTip(Me.cmbMidSpcMain, "Input main bar spacing at mid span")
		Me.lblMdXA.AutoSize = True
		Me.lblMdXA.BackColor = System.Drawing.SystemColors.Control
		Me.lblMdXA.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMdXA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMdXA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMdXA.Location = New System.Drawing.Point(8, 40)
		Me.lblMdXA.Name = "lblMdXA"
		Me.lblMdXA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMdXA.Size = New System.Drawing.Size(74, 14)
		Me.lblMdXA.TabIndex = 42
		Me.lblMdXA.Text = "Mid Area X & Y"
		Me.ToolTip1.SetToolTip(Me.lblMdXA, "Area of steel required at mid span")
		Me.cmbBtmSpcSec.BackColor = System.Drawing.SystemColors.Window
		Me.cmbBtmSpcSec.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbBtmSpcSec.Enabled = False
		Me.cmbBtmSpcSec.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbBtmSpcSec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbBtmSpcSec.Location = New System.Drawing.Point(8, 152)
		Me.cmbBtmSpcSec.Name = "cmbBtmSpcSec"
		Me.cmbBtmSpcSec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbBtmSpcSec.Size = New System.Drawing.Size(105, 22)
		Me.cmbBtmSpcSec.TabIndex = 29
		Me.ToolTip1.SetToolTip(Me.cmbBtmSpcSec, "Input secondary bar spacing at bottom support")
		Me.cmbBottomType.BackColor = System.Drawing.SystemColors.Window
		Me.cmbBottomType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbBottomType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbBottomType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbBottomType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbBottomType.Items.AddRange(New Object() {"Mild Steel", "High Yield Steel", "Sqr Mesh", "Rect Mesh", "Long Mesh", "Small Sqr Mesh"})
		Me.cmbBottomType.Location = New System.Drawing.Point(8, 16)
		Me.cmbBottomType.Name = "cmbBottomType"
		Me.cmbBottomType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbBottomType.Size = New System.Drawing.Size(105, 22)
		Me.cmbBottomType.TabIndex = 25
		Me.ToolTip1.SetToolTip(Me.cmbBottomType, "Type of bars")
		Me.lstBottomSup.BackColor = System.Drawing.SystemColors.Window
		Me.lstBottomSup.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstBottomSup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstBottomSup.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstBottomSup.ItemHeight = 14
		Me.lstBottomSup.Location = New System.Drawing.Point(8, 72)
		Me.lstBottomSup.Name = "lstBottomSup"
		Me.lstBottomSup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstBottomSup.Size = New System.Drawing.Size(105, 46)
		Me.lstBottomSup.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.lstBottomSup, "Available Bottom support bars size")
		Me.cmbBtmSpcMain.BackColor = System.Drawing.SystemColors.Window
		Me.cmbBtmSpcMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbBtmSpcMain.Enabled = False
		Me.cmbBtmSpcMain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbBtmSpcMain.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbBtmSpcMain.Location = New System.Drawing.Point(8, 128)
		Me.cmbBtmSpcMain.Name = "cmbBtmSpcMain"
		Me.cmbBtmSpcMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbBtmSpcMain.Size = New System.Drawing.Size(105, 22)
		Me.cmbBtmSpcMain.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.cmbBtmSpcMain, "Input main bar spacing at bottom support")
		Me.lblBtmA.AutoSize = True
		Me.lblBtmA.BackColor = System.Drawing.SystemColors.Control
		Me.lblBtmA.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBtmA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBtmA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBtmA.Location = New System.Drawing.Point(8, 40)
		Me.lblBtmA.Name = "lblBtmA"
		Me.lblBtmA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBtmA.Size = New System.Drawing.Size(67, 14)
		Me.lblBtmA.TabIndex = 41
		Me.lblBtmA.Text = "Bottom Area"
		Me.ToolTip1.SetToolTip(Me.lblBtmA, "Area of steel required at bottom support")
		Me.cmbTpSpcSec.BackColor = System.Drawing.SystemColors.Window
		Me.cmbTpSpcSec.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbTpSpcSec.Enabled = False
		Me.cmbTpSpcSec.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbTpSpcSec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbTpSpcSec.Location = New System.Drawing.Point(8, 152)
		Me.cmbTpSpcSec.Name = "cmbTpSpcSec"
		Me.cmbTpSpcSec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbTpSpcSec.Size = New System.Drawing.Size(105, 22)
		Me.cmbTpSpcSec.TabIndex = 30
		Me.ToolTip1.SetToolTip(Me.cmbTpSpcSec, "Input secondary bar spacing at top support")
		Me.cmbTopType.BackColor = System.Drawing.SystemColors.Window
		Me.cmbTopType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbTopType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTopType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbTopType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbTopType.Items.AddRange(New Object() {"Mild Steel", "High Yield Steel", "Sqr Mesh", "Rect Mesh", "Long Mesh", "Small Sqr Mesh"})
		Me.cmbTopType.Location = New System.Drawing.Point(8, 16)
		Me.cmbTopType.Name = "cmbTopType"
		Me.cmbTopType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbTopType.Size = New System.Drawing.Size(105, 22)
		Me.cmbTopType.TabIndex = 27
		Me.ToolTip1.SetToolTip(Me.cmbTopType, "Type of bars")
		Me.lstTopSup.BackColor = System.Drawing.SystemColors.Window
		Me.lstTopSup.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstTopSup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstTopSup.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstTopSup.ItemHeight = 14
		Me.lstTopSup.Location = New System.Drawing.Point(8, 72)
		Me.lstTopSup.Name = "lstTopSup"
		Me.lstTopSup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstTopSup.Size = New System.Drawing.Size(105, 46)
		Me.lstTopSup.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.lstTopSup, "Available Top support bars size")
		Me.cmbTpSpcMain.BackColor = System.Drawing.SystemColors.Window
		Me.cmbTpSpcMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbTpSpcMain.Enabled = False
		Me.cmbTpSpcMain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbTpSpcMain.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbTpSpcMain.Location = New System.Drawing.Point(8, 128)
		Me.cmbTpSpcMain.Name = "cmbTpSpcMain"
		Me.cmbTpSpcMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbTpSpcMain.Size = New System.Drawing.Size(105, 22)
		Me.cmbTpSpcMain.TabIndex = 6
		Me.ToolTip1.SetToolTip(Me.cmbTpSpcMain, "Input main bar spacing at top support")
		Me.lblTpA.AutoSize = True
		Me.lblTpA.BackColor = System.Drawing.SystemColors.Control
		Me.lblTpA.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTpA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTpA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTpA.Location = New System.Drawing.Point(8, 40)
		Me.lblTpA.Name = "lblTpA"
		Me.lblTpA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTpA.Size = New System.Drawing.Size(52, 14)
		Me.lblTpA.TabIndex = 40
		Me.lblTpA.Text = "Top Area"
		Me.ToolTip1.SetToolTip(Me.lblTpA, "Area of steel required at top support")
		Me.cmbRtSpcSec.BackColor = System.Drawing.SystemColors.Window
		Me.cmbRtSpcSec.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbRtSpcSec.Enabled = False
		Me.cmbRtSpcSec.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbRtSpcSec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbRtSpcSec.Location = New System.Drawing.Point(8, 152)
		Me.cmbRtSpcSec.Name = "cmbRtSpcSec"
		Me.cmbRtSpcSec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbRtSpcSec.Size = New System.Drawing.Size(105, 22)
		Me.cmbRtSpcSec.TabIndex = 32
		Me.ToolTip1.SetToolTip(Me.cmbRtSpcSec, "nput secondary bar spacing at right support")
		Me.cmbRightType.BackColor = System.Drawing.SystemColors.Window
		Me.cmbRightType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbRightType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbRightType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbRightType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbRightType.Items.AddRange(New Object() {"Mild Steel", "High Yield Steel", "Sqr Mesh", "Rect Mesh", "Long Mesh", "Small Sqr Mesh"})
		Me.cmbRightType.Location = New System.Drawing.Point(8, 16)
		Me.cmbRightType.Name = "cmbRightType"
		Me.cmbRightType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbRightType.Size = New System.Drawing.Size(105, 22)
		Me.cmbRightType.TabIndex = 24
		Me.ToolTip1.SetToolTip(Me.cmbRightType, "Type of bars")
		Me.cmbRtSpcMain.BackColor = System.Drawing.SystemColors.Window
		Me.cmbRtSpcMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbRtSpcMain.Enabled = False
		Me.cmbRtSpcMain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbRtSpcMain.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbRtSpcMain.Location = New System.Drawing.Point(8, 128)
		Me.cmbRtSpcMain.Name = "cmbRtSpcMain"
		Me.cmbRtSpcMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbRtSpcMain.Size = New System.Drawing.Size(105, 22)
		Me.cmbRtSpcMain.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.cmbRtSpcMain, "Input main bar spacing at right support")
		Me.lstRightSup.BackColor = System.Drawing.SystemColors.Window
		Me.lstRightSup.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstRightSup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstRightSup.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstRightSup.ItemHeight = 14
		Me.lstRightSup.Location = New System.Drawing.Point(8, 72)
		Me.lstRightSup.Name = "lstRightSup"
		Me.lstRightSup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstRightSup.Size = New System.Drawing.Size(105, 46)
		Me.lstRightSup.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.lstRightSup, "Available Right support bars size")
		Me.lblRtA.AutoSize = True
		Me.lblRtA.BackColor = System.Drawing.SystemColors.Control
		Me.lblRtA.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRtA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRtA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRtA.Location = New System.Drawing.Point(8, 40)
		Me.lblRtA.Name = "lblRtA"
		Me.lblRtA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRtA.Size = New System.Drawing.Size(58, 14)
		Me.lblRtA.TabIndex = 39
		Me.lblRtA.Text = "Right Area"
		Me.ToolTip1.SetToolTip(Me.lblRtA, "Area of steel required at right support")
		Me.cmbLeftSpcSec.BackColor = System.Drawing.SystemColors.Window
		Me.cmbLeftSpcSec.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbLeftSpcSec.Enabled = False
		Me.cmbLeftSpcSec.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbLeftSpcSec.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbLeftSpcSec.Location = New System.Drawing.Point(8, 152)
		Me.cmbLeftSpcSec.Name = "cmbLeftSpcSec"
		Me.cmbLeftSpcSec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbLeftSpcSec.Size = New System.Drawing.Size(105, 22)
		Me.cmbLeftSpcSec.TabIndex = 31
		Me.ToolTip1.SetToolTip(Me.cmbLeftSpcSec, "Input secondary bar spacing at left support")
		Me.cmbLeftType.BackColor = System.Drawing.SystemColors.Window
		Me.cmbLeftType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbLeftType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbLeftType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbLeftType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbLeftType.Items.AddRange(New Object() {"Mild Steel", "High Yield Steel", "Sqr Mesh", "Rect Mesh", "Long Mesh", "Small Sqr Mesh"})
		Me.cmbLeftType.Location = New System.Drawing.Point(8, 16)
		Me.cmbLeftType.Name = "cmbLeftType"
		Me.cmbLeftType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbLeftType.Size = New System.Drawing.Size(105, 22)
		Me.cmbLeftType.TabIndex = 23
		Me.ToolTip1.SetToolTip(Me.cmbLeftType, "Type of bars")
		Me.cmbLeftSpcMain.BackColor = System.Drawing.SystemColors.Window
		Me.cmbLeftSpcMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbLeftSpcMain.Enabled = False
		Me.cmbLeftSpcMain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbLeftSpcMain.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbLeftSpcMain.Location = New System.Drawing.Point(8, 128)
		Me.cmbLeftSpcMain.Name = "cmbLeftSpcMain"
		Me.cmbLeftSpcMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbLeftSpcMain.Size = New System.Drawing.Size(105, 22)
		Me.cmbLeftSpcMain.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.cmbLeftSpcMain, "Input main bar spacing at left support")
		Me.lstLeftSup.BackColor = System.Drawing.SystemColors.Window
		Me.lstLeftSup.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstLeftSup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstLeftSup.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstLeftSup.ItemHeight = 14
		Me.lstLeftSup.Location = New System.Drawing.Point(8, 72)
		Me.lstLeftSup.Name = "lstLeftSup"
		Me.lstLeftSup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstLeftSup.Size = New System.Drawing.Size(105, 46)
		Me.lstLeftSup.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.lstLeftSup, "Available Left support bars size")
		Me.lblLfA.AutoSize = True
		Me.lblLfA.BackColor = System.Drawing.SystemColors.Control
		Me.lblLfA.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLfA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLfA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLfA.Location = New System.Drawing.Point(8, 40)
		Me.lblLfA.Name = "lblLfA"
		Me.lblLfA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLfA.Size = New System.Drawing.Size(53, 14)
		Me.lblLfA.TabIndex = 38
		Me.lblLfA.Text = "Left Area"
		Me.ToolTip1.SetToolTip(Me.lblLfA, "Area of steel required at left support")
		Me.chkAutoDesign.BackColor = System.Drawing.SystemColors.Control
		Me.chkAutoDesign.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAutoDesign.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAutoDesign.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAutoDesign.Location = New System.Drawing.Point(424, 8)
		Me.chkAutoDesign.Name = "chkAutoDesign"
		Me.chkAutoDesign.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAutoDesign.Size = New System.Drawing.Size(129, 25)
		Me.chkAutoDesign.TabIndex = 43
		Me.chkAutoDesign.Text = "&Auto size selection"
		Me.chkAutoDesign.UseVisualStyleBackColor = False
		Me.chkMultipleSpacing.BackColor = System.Drawing.SystemColors.Control
		Me.chkMultipleSpacing.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMultipleSpacing.Enabled = False
		Me.chkMultipleSpacing.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkMultipleSpacing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMultipleSpacing.Location = New System.Drawing.Point(424, 80)
		Me.chkMultipleSpacing.Name = "chkMultipleSpacing"
		Me.chkMultipleSpacing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMultipleSpacing.Size = New System.Drawing.Size(177, 33)
		Me.chkMultipleSpacing.TabIndex = 37
		Me.chkMultipleSpacing.Text = "Tr&acking Multiple for Bars spacing"
		Me.chkMultipleSpacing.UseVisualStyleBackColor = False
		Me.btnOK.BackColor = System.Drawing.SystemColors.Control
		Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnOK.Location = New System.Drawing.Point(448, 176)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnOK.Size = New System.Drawing.Size(113, 25)
		Me.btnOK.TabIndex = 34
		Me.btnOK.Text = "&OK"
		Me.btnOK.UseVisualStyleBackColor = False
		Me.fraMid.BackColor = System.Drawing.SystemColors.Control
		Me.fraMid.Controls.Add(Me.cmbMidSpcSec)
		Me.fraMid.Controls.Add(Me.cmbMidType)
		Me.fraMid.Controls.Add(Me.lstMidSpan)
		Me.fraMid.Controls.Add(Me.cmbMidSpcMain)
		Me.fraMid.Controls.Add(Me.lblMdXA)
		Me.fraMid.Controls.Add(Me.lblMidBars)
		Me.fraMid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMid.Location = New System.Drawing.Point(480, 208)
		Me.fraMid.Name = "fraMid"
		Me.fraMid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMid.Size = New System.Drawing.Size(121, 177)
		Me.fraMid.TabIndex = 20
		Me.fraMid.TabStop = False
		Me.fraMid.Text = "Mid Span"
		Me.lblMidBars.AutoSize = True
		Me.lblMidBars.BackColor = System.Drawing.SystemColors.Control
		Me.lblMidBars.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMidBars.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMidBars.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMidBars.Location = New System.Drawing.Point(8, 56)
		Me.lblMidBars.Name = "lblMidBars"
		Me.lblMidBars.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMidBars.Size = New System.Drawing.Size(11, 14)
		Me.lblMidBars.TabIndex = 21
		Me.lblMidBars.Text = "*"
		Me.fraBottom.BackColor = System.Drawing.SystemColors.Control
		Me.fraBottom.Controls.Add(Me.cmbBtmSpcSec)
		Me.fraBottom.Controls.Add(Me.cmbBottomType)
		Me.fraBottom.Controls.Add(Me.lstBottomSup)
		Me.fraBottom.Controls.Add(Me.cmbBtmSpcMain)
		Me.fraBottom.Controls.Add(Me.lblBtmA)
		Me.fraBottom.Controls.Add(Me.lblBtmBars)
		Me.fraBottom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraBottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraBottom.Location = New System.Drawing.Point(360, 208)
		Me.fraBottom.Name = "fraBottom"
		Me.fraBottom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraBottom.Size = New System.Drawing.Size(121, 177)
		Me.fraBottom.TabIndex = 18
		Me.fraBottom.TabStop = False
		Me.fraBottom.Text = "Bottom Support"
		Me.lblBtmBars.AutoSize = True
		Me.lblBtmBars.BackColor = System.Drawing.SystemColors.Control
		Me.lblBtmBars.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBtmBars.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBtmBars.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBtmBars.Location = New System.Drawing.Point(8, 56)
		Me.lblBtmBars.Name = "lblBtmBars"
		Me.lblBtmBars.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBtmBars.Size = New System.Drawing.Size(11, 14)
		Me.lblBtmBars.TabIndex = 19
		Me.lblBtmBars.Text = "*"
		Me.fraTop.BackColor = System.Drawing.SystemColors.Control
		Me.fraTop.Controls.Add(Me.cmbTpSpcSec)
		Me.fraTop.Controls.Add(Me.cmbTopType)
		Me.fraTop.Controls.Add(Me.lstTopSup)
		Me.fraTop.Controls.Add(Me.cmbTpSpcMain)
		Me.fraTop.Controls.Add(Me.lblTpA)
		Me.fraTop.Controls.Add(Me.lblTpBars)
		Me.fraTop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTop.Location = New System.Drawing.Point(240, 208)
		Me.fraTop.Name = "fraTop"
		Me.fraTop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTop.Size = New System.Drawing.Size(121, 177)
		Me.fraTop.TabIndex = 16
		Me.fraTop.TabStop = False
		Me.fraTop.Text = "Top Support"
		Me.lblTpBars.AutoSize = True
		Me.lblTpBars.BackColor = System.Drawing.SystemColors.Control
		Me.lblTpBars.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTpBars.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTpBars.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTpBars.Location = New System.Drawing.Point(8, 56)
		Me.lblTpBars.Name = "lblTpBars"
		Me.lblTpBars.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTpBars.Size = New System.Drawing.Size(11, 14)
		Me.lblTpBars.TabIndex = 17
		Me.lblTpBars.Text = "*"
		Me.fraRight.BackColor = System.Drawing.SystemColors.Control
		Me.fraRight.Controls.Add(Me.cmbRtSpcSec)
		Me.fraRight.Controls.Add(Me.cmbRightType)
		Me.fraRight.Controls.Add(Me.cmbRtSpcMain)
		Me.fraRight.Controls.Add(Me.lstRightSup)
		Me.fraRight.Controls.Add(Me.lblRtA)
		Me.fraRight.Controls.Add(Me.lblRtBars)
		Me.fraRight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraRight.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraRight.Location = New System.Drawing.Point(120, 208)
		Me.fraRight.Name = "fraRight"
		Me.fraRight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraRight.Size = New System.Drawing.Size(121, 177)
		Me.fraRight.TabIndex = 14
		Me.fraRight.TabStop = False
		Me.fraRight.Text = "Right Support"
		Me.lblRtBars.AutoSize = True
		Me.lblRtBars.BackColor = System.Drawing.SystemColors.Control
		Me.lblRtBars.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRtBars.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRtBars.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRtBars.Location = New System.Drawing.Point(8, 56)
		Me.lblRtBars.Name = "lblRtBars"
		Me.lblRtBars.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRtBars.Size = New System.Drawing.Size(11, 14)
		Me.lblRtBars.TabIndex = 15
		Me.lblRtBars.Text = "*"
		Me.fraLeft.BackColor = System.Drawing.SystemColors.Control
		Me.fraLeft.Controls.Add(Me.cmbLeftSpcSec)
		Me.fraLeft.Controls.Add(Me.cmbLeftType)
		Me.fraLeft.Controls.Add(Me.cmbLeftSpcMain)
		Me.fraLeft.Controls.Add(Me.lstLeftSup)
		Me.fraLeft.Controls.Add(Me.lblLfA)
		Me.fraLeft.Controls.Add(Me.lblLfBars)
		Me.fraLeft.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraLeft.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraLeft.Location = New System.Drawing.Point(0, 208)
		Me.fraLeft.Name = "fraLeft"
		Me.fraLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraLeft.Size = New System.Drawing.Size(121, 177)
		Me.fraLeft.TabIndex = 12
		Me.fraLeft.TabStop = False
		Me.fraLeft.Text = "Left Support"
		Me.lblLfBars.AutoSize = True
		Me.lblLfBars.BackColor = System.Drawing.SystemColors.Control
		Me.lblLfBars.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLfBars.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLfBars.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLfBars.Location = New System.Drawing.Point(8, 56)
		Me.lblLfBars.Name = "lblLfBars"
		Me.lblLfBars.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLfBars.Size = New System.Drawing.Size(11, 14)
		Me.lblLfBars.TabIndex = 13
		Me.lblLfBars.Text = "*"
		Me.fraEdgeCont.BackColor = System.Drawing.SystemColors.Control
		Me.fraEdgeCont.Controls.Add(Me.lblRt)
		Me.fraEdgeCont.Controls.Add(Me.lblLf)
		Me.fraEdgeCont.Controls.Add(Me.lblBtm)
		Me.fraEdgeCont.Controls.Add(Me.lblTp)
		Me.fraEdgeCont.Controls.Add(Me.ShpRt)
		Me.fraEdgeCont.Controls.Add(Me.Label2)
		Me.fraEdgeCont.Controls.Add(Me.Label1)
		Me.fraEdgeCont.Controls.Add(Me.Line2)
		Me.fraEdgeCont.Controls.Add(Me.Line1)
		Me.fraEdgeCont.Controls.Add(Me.ShpLf)
		Me.fraEdgeCont.Controls.Add(Me.ShpTp)
		Me.fraEdgeCont.Controls.Add(Me.ShpBtm)
		Me.fraEdgeCont.Controls.Add(Me.shpMid)
		Me.fraEdgeCont.Controls.Add(Me.LnBtnInlx)
		Me.fraEdgeCont.Controls.Add(Me.LnRtInly)
		Me.fraEdgeCont.Controls.Add(Me.LnTpInlx)
		Me.fraEdgeCont.Controls.Add(Me.LnLfInly)
		Me.fraEdgeCont.Controls.Add(Me.lblTypePanel)
		Me.fraEdgeCont.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraEdgeCont.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraEdgeCont.Location = New System.Drawing.Point(176, 0)
		Me.fraEdgeCont.Name = "fraEdgeCont"
		Me.fraEdgeCont.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraEdgeCont.Size = New System.Drawing.Size(241, 209)
		Me.fraEdgeCont.TabIndex = 0
		Me.fraEdgeCont.TabStop = False
		Me.fraEdgeCont.Text = "Edge Conditions"
		Me.lblRt.Location = New System.Drawing.Point(183, 48)
		Me.lblRt.Name = "lblRt"
		Me.lblRt.Size = New System.Drawing.Size(13, 140)
		Me.lblRt.TabIndex = 52
		Me.lblLf.Location = New System.Drawing.Point(42, 48)
		Me.lblLf.Name = "lblLf"
		Me.lblLf.Size = New System.Drawing.Size(13, 140)
		Me.lblLf.TabIndex = 51
		Me.lblBtm.Location = New System.Drawing.Point(62, 191)
		Me.lblBtm.Name = "lblBtm"
		Me.lblBtm.Size = New System.Drawing.Size(117, 13)
		Me.lblBtm.TabIndex = 50
		Me.lblTp.Location = New System.Drawing.Point(61, 31)
		Me.lblTp.Name = "lblTp"
		Me.lblTp.Size = New System.Drawing.Size(116, 13)
		Me.lblTp.TabIndex = 49
		Me.ShpRt.BackColor = System.Drawing.Color.Green
		Me.ShpRt.Location = New System.Drawing.Point(170, 48)
		Me.ShpRt.Name = "ShpRt"
		Me.ShpRt.Size = New System.Drawing.Size(9, 140)
		Me.ShpRt.TabIndex = 48
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 151)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(13, 14)
		Me.Label2.TabIndex = 36
		Me.Label2.Text = "y"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(40, 167)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(13, 14)
		Me.Label1.TabIndex = 35
		Me.Label1.Text = "x"
		Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2.Location = New System.Drawing.Point(16, 168)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(1, 24)
		Me.Line2.TabIndex = 37
		Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1.Location = New System.Drawing.Point(16, 183)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(24, 1)
		Me.Line1.TabIndex = 38
		Me.ShpLf.BackColor = System.Drawing.Color.Green
		Me.ShpLf.Location = New System.Drawing.Point(59, 48)
		Me.ShpLf.Name = "ShpLf"
		Me.ShpLf.Size = New System.Drawing.Size(9, 140)
		Me.ShpLf.TabIndex = 39
		Me.ShpTp.BackColor = System.Drawing.Color.Green
		Me.ShpTp.Location = New System.Drawing.Point(59, 48)
		Me.ShpTp.Name = "ShpTp"
		Me.ShpTp.Size = New System.Drawing.Size(120, 9)
		Me.ShpTp.TabIndex = 40
		Me.ShpBtm.BackColor = System.Drawing.Color.Green
		Me.ShpBtm.Location = New System.Drawing.Point(59, 179)
		Me.ShpBtm.Name = "ShpBtm"
		Me.ShpBtm.Size = New System.Drawing.Size(120, 9)
		Me.ShpBtm.TabIndex = 42
		Me.shpMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.shpMid.Location = New System.Drawing.Point(59, 48)
		Me.shpMid.Name = "shpMid"
		Me.shpMid.Size = New System.Drawing.Size(120, 140)
		Me.shpMid.TabIndex = 43
		Me.LnBtnInlx.BackColor = System.Drawing.SystemColors.WindowText
		Me.LnBtnInlx.Location = New System.Drawing.Point(72, 175)
		Me.LnBtnInlx.Name = "LnBtnInlx"
		Me.LnBtnInlx.Size = New System.Drawing.Size(96, 1)
		Me.LnBtnInlx.TabIndex = 44
		Me.LnRtInly.BackColor = System.Drawing.SystemColors.WindowText
		Me.LnRtInly.Location = New System.Drawing.Point(168, 55)
		Me.LnRtInly.Name = "LnRtInly"
		Me.LnRtInly.Size = New System.Drawing.Size(1, 120)
		Me.LnRtInly.TabIndex = 45
		Me.LnTpInlx.BackColor = System.Drawing.SystemColors.WindowText
		Me.LnTpInlx.Location = New System.Drawing.Point(72, 55)
		Me.LnTpInlx.Name = "LnTpInlx"
		Me.LnTpInlx.Size = New System.Drawing.Size(96, 1)
		Me.LnTpInlx.TabIndex = 46
		Me.LnLfInly.BackColor = System.Drawing.SystemColors.WindowText
		Me.LnLfInly.Location = New System.Drawing.Point(72, 55)
		Me.LnLfInly.Name = "LnLfInly"
		Me.LnLfInly.Size = New System.Drawing.Size(1, 120)
		Me.LnLfInly.TabIndex = 47
		Me.lblTypePanel.AutoSize = True
		Me.lblTypePanel.BackColor = System.Drawing.SystemColors.Control
		Me.lblTypePanel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTypePanel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTypePanel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTypePanel.Location = New System.Drawing.Point(8, 16)
		Me.lblTypePanel.Name = "lblTypePanel"
		Me.lblTypePanel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTypePanel.Size = New System.Drawing.Size(118, 14)
		Me.lblTypePanel.TabIndex = 11
		Me.lblTypePanel.Text = "Four continuous edges"
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(601, 392)
		Me.ControlBox = False
		Me.Controls.Add(Me.chkAutoDesign)
		Me.Controls.Add(Me.chkMultipleSpacing)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.chkCombReinf)
		Me.Controls.Add(Me.chkMultipleSize)
		Me.Controls.Add(Me.fraMid)
		Me.Controls.Add(Me.fraBottom)
		Me.Controls.Add(Me.fraTop)
		Me.Controls.Add(Me.fraRight)
		Me.Controls.Add(Me.fraLeft)
		Me.Controls.Add(Me.fraEdgeCont)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmReinfLayout"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Reinforcement Layout"
		Me.fraMid.ResumeLayout(False)
		Me.fraMid.PerformLayout()
		Me.fraBottom.ResumeLayout(False)
		Me.fraBottom.PerformLayout()
		Me.fraTop.ResumeLayout(False)
		Me.fraTop.PerformLayout()
		Me.fraRight.ResumeLayout(False)
		Me.fraRight.PerformLayout()
		Me.fraLeft.ResumeLayout(False)
		Me.fraLeft.PerformLayout()
		Me.fraEdgeCont.ResumeLayout(False)
		Me.fraEdgeCont.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents ShpRt As System.Windows.Forms.Label
	Friend WithEvents lblRt As System.Windows.Forms.Label
	Friend WithEvents lblLf As System.Windows.Forms.Label
	Friend WithEvents lblBtm As System.Windows.Forms.Label
	Friend WithEvents lblTp As System.Windows.Forms.Label
#End Region 
End Class
