Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainSlab
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer adds nothing to it, so it must be checked
        ' before disposing. The disposing flag is False when called from the finalizer, and
        ' managed objects must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs last so the base form releases its window handle only after the contained
        ' components are gone.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainSlab))
        Me.mnu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataInput = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataReinf = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDisplay = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCalculation = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGraphic = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.tbExit = New System.Windows.Forms.ToolStripButton
        Me.tbOpen = New System.Windows.Forms.ToolStripButton
        Me.tbSave = New System.Windows.Forms.ToolStripButton
        Me.tbDefault = New System.Windows.Forms.ToolStripButton
        Me.tbInput = New System.Windows.Forms.ToolStripButton
        Me.tbReinf = New System.Windows.Forms.ToolStripButton
        Me.tbCalc = New System.Windows.Forms.ToolStripButton
        Me.tbGraphic = New System.Windows.Forms.ToolStripButton
        Me.tbPrint = New System.Windows.Forms.ToolStripButton
        Me.tbHelp = New System.Windows.Forms.ToolStripButton
        Me.tbAbout = New System.Windows.Forms.ToolStripButton
        Me.PrintPreDia = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.mnu.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnu
        '
        Me.mnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuData, Me.mnuDisplay, Me.mnuHelp})
        Me.mnu.Location = New System.Drawing.Point(0, 0)
        Me.mnu.Name = "mnu"
        Me.mnu.Size = New System.Drawing.Size(551, 24)
        Me.mnu.TabIndex = 3
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.toolStripSeparator, Me.mnuFileSave, Me.mnuFileSaveAs, Me.toolStripSeparator1, Me.mnuFilePrint, Me.mnuFilePrintPreview, Me.toolStripSeparator2, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileOpen.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(149, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = CType(resources.GetObject("mnuFileSave.Image"), System.Drawing.Image)
        Me.mnuFileSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileSaveAs.Text = "Save &As"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Image = CType(resources.GetObject("mnuFilePrint.Image"), System.Drawing.Image)
        Me.mnuFilePrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuFilePrint.Size = New System.Drawing.Size(152, 22)
        Me.mnuFilePrint.Text = "&Print"
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Image = CType(resources.GetObject("mnuFilePrintPreview.Image"), System.Drawing.Image)
        Me.mnuFilePrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Size = New System.Drawing.Size(152, 22)
        Me.mnuFilePrintPreview.Text = "Print Pre&view"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(149, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuData
        '
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataDefault, Me.mnuDataInput, Me.mnuDataReinf})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Size = New System.Drawing.Size(42, 20)
        Me.mnuData.Text = "Data"
        '
        'mnuDataDefault
        '
        Me.mnuDataDefault.Image = CType(resources.GetObject("mnuDataDefault.Image"), System.Drawing.Image)
        Me.mnuDataDefault.Name = "mnuDataDefault"
        Me.mnuDataDefault.Size = New System.Drawing.Size(152, 22)
        Me.mnuDataDefault.Text = "Default"
        '
        'mnuDataInput
        '
        Me.mnuDataInput.Image = CType(resources.GetObject("mnuDataInput.Image"), System.Drawing.Image)
        Me.mnuDataInput.Name = "mnuDataInput"
        Me.mnuDataInput.Size = New System.Drawing.Size(152, 22)
        Me.mnuDataInput.Text = "Input"
        '
        'mnuDataReinf
        '
        Me.mnuDataReinf.Image = CType(resources.GetObject("mnuDataReinf.Image"), System.Drawing.Image)
        Me.mnuDataReinf.Name = "mnuDataReinf"
        Me.mnuDataReinf.Size = New System.Drawing.Size(152, 22)
        Me.mnuDataReinf.Text = "Reinf"
        '
        'mnuDisplay
        '
        Me.mnuDisplay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculation, Me.mnuGraphic})
        Me.mnuDisplay.Name = "mnuDisplay"
        Me.mnuDisplay.Size = New System.Drawing.Size(54, 20)
        Me.mnuDisplay.Text = "Results"
        '
        'mnuCalculation
        '
        Me.mnuCalculation.Enabled = False
        Me.mnuCalculation.Image = CType(resources.GetObject("mnuCalculation.Image"), System.Drawing.Image)
        Me.mnuCalculation.Name = "mnuCalculation"
        Me.mnuCalculation.Size = New System.Drawing.Size(152, 22)
        Me.mnuCalculation.Text = "Calculation"
        '
        'mnuGraphic
        '
        Me.mnuGraphic.Enabled = False
        Me.mnuGraphic.Image = CType(resources.GetObject("mnuGraphic.Image"), System.Drawing.Image)
        Me.mnuGraphic.Name = "mnuGraphic"
        Me.mnuGraphic.Size = New System.Drawing.Size(152, 22)
        Me.mnuGraphic.Text = "Graphic"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.toolStripSeparator5, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(41, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(152, 22)
        Me.mnuHelpContents.Text = "&Contents"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(149, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(152, 22)
        Me.mnuHelpAbout.Text = "&About..."
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbExit, Me.tbOpen, Me.tbSave, Me.tbDefault, Me.tbInput, Me.tbReinf, Me.tbCalc, Me.tbGraphic, Me.tbPrint, Me.tbHelp, Me.tbAbout})
        Me.ToolBar.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(551, 36)
        Me.ToolBar.TabIndex = 4
        Me.ToolBar.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'tbExit
        '
        Me.tbExit.Image = CType(resources.GetObject("tbExit.Image"), System.Drawing.Image)
        Me.tbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbExit.Name = "tbExit"
        Me.tbExit.Size = New System.Drawing.Size(28, 33)
        Me.tbExit.Text = "Exit"
        Me.tbExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tbExit.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbOpen
        '
        Me.tbOpen.Image = CType(resources.GetObject("tbOpen.Image"), System.Drawing.Image)
        Me.tbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbOpen.Name = "tbOpen"
        Me.tbOpen.Size = New System.Drawing.Size(37, 33)
        Me.tbOpen.Text = "Open"
        Me.tbOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tbOpen.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbSave
        '
        Me.tbSave.Image = CType(resources.GetObject("tbSave.Image"), System.Drawing.Image)
        Me.tbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbSave.Name = "tbSave"
        Me.tbSave.Size = New System.Drawing.Size(36, 33)
        Me.tbSave.Text = "Save"
        Me.tbSave.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbDefault
        '
        Me.tbDefault.Image = CType(resources.GetObject("tbDefault.Image"), System.Drawing.Image)
        Me.tbDefault.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbDefault.Name = "tbDefault"
        Me.tbDefault.Size = New System.Drawing.Size(45, 33)
        Me.tbDefault.Text = "Default"
        Me.tbDefault.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbInput
        '
        Me.tbInput.Image = CType(resources.GetObject("tbInput.Image"), System.Drawing.Image)
        Me.tbInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbInput.Name = "tbInput"
        Me.tbInput.Size = New System.Drawing.Size(35, 33)
        Me.tbInput.Text = "Input"
        Me.tbInput.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbReinf
        '
        Me.tbReinf.Image = CType(resources.GetObject("tbReinf.Image"), System.Drawing.Image)
        Me.tbReinf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbReinf.Name = "tbReinf"
        Me.tbReinf.Size = New System.Drawing.Size(36, 33)
        Me.tbReinf.Text = "Reinf"
        Me.tbReinf.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbReinf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbCalc
        '
        Me.tbCalc.Image = CType(resources.GetObject("tbCalc.Image"), System.Drawing.Image)
        Me.tbCalc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbCalc.Name = "tbCalc"
        Me.tbCalc.Size = New System.Drawing.Size(32, 33)
        Me.tbCalc.Text = "Calc"
        Me.tbCalc.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbCalc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbGraphic
        '
        Me.tbGraphic.Image = CType(resources.GetObject("tbGraphic.Image"), System.Drawing.Image)
        Me.tbGraphic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbGraphic.Name = "tbGraphic"
        Me.tbGraphic.Size = New System.Drawing.Size(48, 33)
        Me.tbGraphic.Text = "Graphic"
        Me.tbGraphic.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbGraphic.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbPrint
        '
        Me.tbPrint.Image = CType(resources.GetObject("tbPrint.Image"), System.Drawing.Image)
        Me.tbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbPrint.Name = "tbPrint"
        Me.tbPrint.Size = New System.Drawing.Size(32, 33)
        Me.tbPrint.Text = "Print"
        Me.tbPrint.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbHelp
        '
        Me.tbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbHelp.Image = CType(resources.GetObject("tbHelp.Image"), System.Drawing.Image)
        Me.tbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbHelp.Name = "tbHelp"
        Me.tbHelp.Size = New System.Drawing.Size(33, 33)
        Me.tbHelp.Text = "Help"
        Me.tbHelp.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tbAbout
        '
        Me.tbAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbAbout.Image = CType(resources.GetObject("tbAbout.Image"), System.Drawing.Image)
        Me.tbAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbAbout.Name = "tbAbout"
        Me.tbAbout.Size = New System.Drawing.Size(39, 33)
        Me.tbAbout.Text = "About"
        Me.tbAbout.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbAbout.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PrintPreDia
        '
        Me.PrintPreDia.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreDia.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreDia.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreDia.Enabled = True
        Me.PrintPreDia.Icon = CType(resources.GetObject("PrintPreDia.Icon"), System.Drawing.Icon)
        Me.PrintPreDia.Name = "PrintPreDia"
        Me.PrintPreDia.Visible = False
        '
        'frmMainSlab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 476)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.mnu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMainSlab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Slab"
        Me.mnu.ResumeLayout(False)
        Me.mnu.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields. Assigning a new instance moves those
    ''' handlers to the new object, so replace these only through the designer.
    ''' </summary>
    Friend WithEvents mnu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataReinf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCalculation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGraphic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents tbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbDefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbReinf As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbCalc As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbGraphic As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreDia As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
#End Region

    ''' <summary>
    ''' Declared without bounds, so it is Nothing until assigned and must be checked before reading
    ''' its length.
    ''' </summary>
    Private FileData() As String
End Class
