Imports System.IO
Imports System.Drawing.Printing
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test a job of shared/JOBS.md, through the program's own forms and handlers.</summary>
Public Class JobTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. Program.Reset
    ''' deletes userdefault.dft from the startup folder and clears ModData.FileName, so no test
    ''' starts with another test's open file or user defaults. The assembly attribute runs tests one
    ''' at a time because they share the main window and these files.
    ''' </summary>
    Public Sub New()
        Program.Reset()
    End Sub

    <Fact>
    Public Sub Start_OpensMainWindowWithTitleAndMenus()
        Dim menus As String = ""
        ' Menu texts keep their ampersand markers, so the joined string is compared with them in
        ' place, as "&File,...".
        Ui.Run(Sub() menus = String.Join(",", FormMain.mnu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text)))
        Assert.True(FormMain.Visible)
        ' StartsWith is used because a save appends the file name in brackets after the name and
        ' version that frmMainSlab_Load sets.
        Assert.StartsWith("Slab V1.0.0.0", FormMain.Text)
        Assert.Equal("&File,Data,Results,&Help", menus)
        Assert.True(FormMain.tbInput.Visible)
    End Sub

    <Fact>
    Public Sub DefaultParameters_OkWritesUserFileAndDefaultRestoresFactoryValues()
        Dim afterDefault As String = ""
        ' The handler is given before the click that opens frmDefault. It sets the cover to 30 and
        ' confirms with OK.
        Ui.Answer(Of frmDefault)(Sub(f)
                                     f.txtCover.Text = "30"
                                     f.cmdOK.PerformClick()
                                 End Sub)
        Ui.Run(Sub() FormMain.mnuDataDefault.PerformClick())
        Dim userFile = File.ReadAllLines(Path.Combine(Application.StartupPath, "userdefault.dft"))
        ' The user defaults file is expected to have 16 lines, with the cover on the third line
        ' (index 2).
        Assert.Equal(16, userFile.Length)
        Assert.Equal("30", userFile(2))
        Assert.Equal(30, M.Cover)

        Ui.Answer(Of frmDefault)(Sub(f)
                                     f.txtCover.Text = "40"
                                     ' cmdDefault puts back the factory value before OK, so the 40
                                     ' typed here is replaced. The test expects 25 in both the
                                     ' text box and the stored cover.
                                     f.cmdDefault.PerformClick()
                                     afterDefault = f.txtCover.Text
                                     f.cmdOK.PerformClick()
                                 End Sub)
        Ui.Run(Sub() FormMain.tbDefault.PerformClick())
        Assert.Equal("25", afterDefault)
        Assert.Equal(25, M.Cover)
    End Sub

    <Fact>
    Public Sub Input_DesignsSimplySupportedSlab()
        ' Type S is simply supported, with lx 3.2 and ly 4.572. Thickness, loads and point loads
        ' come from the defaults in Program.Design.
        Program.Design("S", "3.2", "4.572")
        Assert.Equal("Simply Supported Slab", M.TypeSlab)
        Assert.Equal(7.3, M.n, 2)
        Assert.Equal(0.101, MMdX.BetaM, 3)
        Assert.Equal(7.54, MMdX.M, 2)
        ' A completed design must enable the calculation view.
        Assert.True(FormMain.mnuCalculation.Enabled)
    End Sub

    <Fact>
    Public Sub Reinforcement_NewSpacingGivesNewSteelArea()
        Program.Design("R", "3.2", "4.572")
        Dim before = MLf.Aspro
        Dim spacing As String = ""
        Ui.Answer(Of frmReinfLayout)(Sub(f)
                                         f.chkMultipleSpacing.Checked = False
                                         ' The first spacing offered in the list is used, whatever
                                         ' its value.
                                         spacing = CStr(f.cmbLeftSpcMain.Items(0))
                                         f.cmbLeftSpcMain.Text = spacing
                                         f.btnOK.PerformClick()
                                     End Sub)
        Ui.Run(Sub() FormMain.tbReinf.PerformClick())
        ' R10 bars at 250 mm give 314 mm²/m; the area grows as the spacing shrinks.
        Assert.Equal(314, Math.Round(before))
        Assert.Equal(CSng(spacing), MLf.RSpcX)
        ' Area times spacing stays constant for a fixed bar size. For example, 314 × 250 = 78500,
        ' so at a spacing of 200 the area must be 392.5.
        Assert.Equal(before * 250, MLf.Aspro * MLf.RSpcX, 0)

        ' A 6.5 mm square mesh at mid span keeps its 6.5 mm cross layer.
        Ui.Answer(Of frmReinfLayout)(Sub(f)
                                         ' With combined reinforcement off, a square mesh chosen
                                         ' from the mid-span list must leave the MdY size at 6.5.
                                         f.chkCombReinf.Checked = False
                                         f.cmbMidType.SelectedItem = "Sqr Mesh"
                                         f.lstMidSpan.SelectedIndex = 3
                                         f.btnOK.PerformClick()
                                     End Sub)
        Ui.Run(Sub() FormMain.tbReinf.PerformClick())
        Assert.Equal(6.5, MMdY.RSize)

        ' Auto size: bars too small even at the minimum spacing keep the area of the spacing
        ' stored; a long mesh's cross wires lie at 400 mm.
        Program.Design("R", "3.2", "4.572", dl:="40")
        ' The dead load of 40 forces large areas, so auto design must settle on a size and spacing
        ' it can store.
        Ui.Answer(Of frmReinfLayout)(Sub(f)
                                         f.chkCombReinf.Checked = False
                                         f.cmbMidType.SelectedItem = "Long Mesh"
                                         f.cmbLeftSpcMain.Text = "200"
                                         f.chkAutoDesign.Checked = True
                                         f.btnOK.PerformClick()
                                         ' The auto-design box is unticked again after OK, so it
                                         ' does not stay ticked for later tests that open the
                                         ' form.
                                         f.chkAutoDesign.Checked = False
                                     End Sub)
        Ui.Run(Sub() FormMain.tbReinf.PerformClick())
        ' The provided area must equal AsCount for the stored size and spacing, to within 1.
        Assert.Equal(AsCount(MLf.RSize, MLf.RSpcX), MLf.Aspro, 1)
        Assert.Equal(400, MMdY.RSpcX)
        Assert.Equal(AsCount(MMdY.RSize, 400), MMdY.Aspro, 1)
    End Sub

    <Fact>
    Public Sub Calculation_DrawsTheSheetOnTheMainWindow()
        Program.Design("R", "3.2", "4.572")
        Ui.Run(Sub() FormMain.mnuCalculation.PerformClick())
        ' Capture pumps pending paint messages before copying the client area from the screen.
        Dim shot = Program.Capture()
        ' Section titles (Ref, Loading, Moment, Shear, Deflection) are blue, values black.
        Assert.True(Program.Pixels(shot, Color.Blue) > 100)
        ' Pixels counts a pixel when the summed RGB differences from the colour are under 120.
        ' These thresholds only show that drawing happened, not an exact layout.
        Assert.True(Program.Pixels(shot, Color.Black) > 500)
    End Sub

    <Fact>
    Public Sub Sketch_DrawsPanelAndLoadsOnlyWhenShowLoadIsTicked()
        Program.Design("R", "3.2", "4.572")
        Dim withoutLoads, withLoads As Integer
        Ui.Run(Sub()
                   FormDefault.chkShowGraphicLoad.Checked = False
                   ' Both graphic entry points set m_DrawGraphic to True and call Draw, so the two
                   ' draws differ only in the load checkbox.
                   FormMain.tbGraphic.PerformClick()
               End Sub)
        withoutLoads = Program.Pixels(Program.Capture(), Color.Black)
        Ui.Run(Sub()
                   FormDefault.chkShowGraphicLoad.Checked = True
                   FormMain.mnuGraphic.PerformClick()
               End Sub)
        withLoads = Program.Pixels(Program.Capture(), Color.Black)
        ' The box is cleared again because FormDefault keeps its state across tests.
        Ui.Run(Sub() FormDefault.chkShowGraphicLoad.Checked = False)
        Assert.True(withoutLoads > 200)
        Assert.True(withLoads > withoutLoads)
    End Sub

    <Fact>
    Public Sub Save_WritesSlabFileAndSettingsBesideIt()
        Program.Design("R", "3.2", "4.572")
        ' A file name set beforehand makes LoadSave write straight to it without a save dialog.
        ModData.FileName = Path.Combine(Program.TempFolder(), "job.slb")
        Ui.Run(Sub() FormMain.mnuFileSave.PerformClick())
        Dim lines = File.ReadAllLines(ModData.FileName)
        Assert.Equal("*VERSION 1.0.0.0", lines(0))
        Assert.Contains("LX:3.2", lines)
        Assert.Contains("PANEL_TYPE:Restrainted Slab", lines)
        Assert.True(File.Exists(Path.ChangeExtension(ModData.FileName, ".dft")))
        ' The bracketed name appears only when WriteSlabData reports success, so this also checks
        ' that the write succeeded.
        Assert.Equal("Slab V1.0.0.0 [job.slb]", FormMain.Text)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("saved"))
    End Sub

    <Fact>
    Public Sub SaveAs_WritesTheNameChosenInTheDialog()
        Program.Design("R", "3.2", "4.572")
        Dim name = Path.Combine(Program.TempFolder(), "other.slb")
        ' The file name for the save dialog is supplied before the click that opens it.
        Ui.AnswerFile(name)
        Ui.Run(Sub() FormMain.mnuFileSaveAs.PerformClick())
        Assert.True(File.Exists(name))
        Assert.Equal(name, ModData.FileName)
        ' Save As builds its title from the assembly name alone, without the version, unlike Save
        ' and Open.
        Assert.Equal("Slab [other.slb]", FormMain.Text)
    End Sub

    <Fact>
    Public Sub Open_ReadsBackASavedDesign()
        ' Edge "T" ticks the top edge, which is expected to read back as one short edge
        ' discontinuous.
        Program.Design("R", "3.2", "4.572", "T")
        Dim saved = MTp.M
        Dim name = Path.Combine(Program.TempFolder(), "round.slb")
        ModData.FileName = name
        Ui.Run(Sub() FormMain.mnuFileSave.PerformClick())
        ' A blank line in the file, no settings file beside it, user defaults in the program folder.
        Dim lines = File.ReadAllLines(name).ToList()
        lines.Insert(lines.IndexOf("*SLAB DATA*") + 1, "")
        File.WriteAllLines(name, lines)
        ' With no .dft beside the file, LoadOpen's copy step needs both files and is skipped, so
        ' the userdefault.dft made below must survive the open.
        File.Delete(Path.ChangeExtension(name, ".dft"))
        Dim user = Path.Combine(Application.StartupPath, "userdefault.dft")
        File.Copy(Path.Combine(Application.StartupPath, "slabdefault.dft"), user)
        ' A different design is loaded so that the values checked afterwards can only come from
        ' the file.
        Program.Design("S", "3", "4")
        ' An empty name makes LoadOpen skip the save prompt in QuerySaveOldStructure.
        ModData.FileName = ""
        Ui.AnswerFile(name)
        Ui.Run(Sub() FormMain.tbOpen.PerformClick())
        Assert.Equal(name, ModData.FileName)
        Assert.Equal(3.2, M.lx, 3)
        Assert.Equal("Restrainted Slab", M.TypeSlab)
        Assert.Equal("One short edge discontinuous", M.TypeOfPanel)
        Assert.Equal(saved, MTp.M, 3)
        Assert.Equal("Slab V1.0.0.0 [round.slb]", FormMain.Text)
        Assert.True(File.Exists(user))
    End Sub

    <Fact>
    Public Sub Print_PrintsCalculationAndSketchOnOnePage()
        Program.Design("R", "3.2", "4.572")
        ' PreviewPrintController renders pages to images instead of a printer, so the printed page
        ' can be inspected.
        Dim preview As New PreviewPrintController()
        Ui.Run(Sub()
                   FormMain.PrintDoc.PrintController = preview
                   FormMain.mnuFilePrint.PerformClick()
               End Sub)
        Dim pages = preview.GetPreviewPageInfo()
        ' Calculation and sketch must fit on a single page.
        Assert.Single(pages)
        ' The page holds the blue section titles of the sheet and the black lines of the sketch.
        Dim page = New Bitmap(pages(0).Image)
        Assert.True(Program.Pixels(page, Color.Blue) > 100)
        Assert.True(Program.Pixels(page, Color.Black) > 1000)
    End Sub

    <Fact>
    Public Sub PrintPreview_ShowsThePrintDocument()
        Program.Design("R", "3.2", "4.572")
        Dim shown As PrintDocument = Nothing
        Ui.Answer(Of PrintPreviewDialog)(Sub(f)
                                             shown = f.Document
                                             ' The dialog is closed as soon as its document is
                                             ' read, so the click returns.
                                             f.Close()
                                         End Sub)
        Ui.Run(Sub() FormMain.mnuFilePrintPreview.PerformClick())
        Assert.Same(FormMain.PrintDoc, shown)
        ' The print document must use portrait page settings.
        Assert.False(FormMain.PrintDoc.DefaultPageSettings.Landscape)
    End Sub

    <Fact>
    Public Sub Help_OpensSlabHelpFromTheProgramFolder()
        Dim folder = Program.TempFolder()
        Dim viewer = Path.Combine(folder, "viewer.sh")
        Dim record = Path.Combine(folder, "opened.txt")
        ' The script writes its arguments into opened.txt, which records the path the help viewer
        ' was started with.
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$@"" > " & record & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Ui.Run(Sub() FormMain.tbHelp.PerformClick())
        ' The viewer runs as a separate process, so the test polls for the record up to 50 times
        ' at 100 ms, about five seconds in all.
        For i = 1 To 50
            If File.Exists(record) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim opened = File.ReadAllText(record).Trim()
        Assert.EndsWith("SlabHelp.chm", opened)
        ' Backslashes are turned into slashes before the path is checked on disk.
        Assert.True(File.Exists(opened.Replace("\", "/")))
    End Sub

    <Fact>
    Public Sub About_ShowsTheApplicationInfo()
        Dim title As String = "", version As String = ""
        Ui.Answer(Of AboutBox)(Sub(f)
                                   title = f.Text
                                   version = f.LabelVersion.Text
                                   f.OKButton.PerformClick()
                               End Sub)
        Ui.Run(Sub() FormMain.mnuHelpAbout.PerformClick())
        ' My.Application.Info describes the program that runs: Slab, or here the test runner.
        Assert.StartsWith("About ", title)
        ' The expected version is read from the entry assembly, so it holds under any runner.
        Assert.Equal("Version " & Reflection.Assembly.GetEntryAssembly().GetName().Version.ToString(), version)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheMainWindowOnlyOnYes()
        Dim closings = 0, afterNo = -1
        ' The close is counted and held back, so the shared main window stays for the other tests.
        Dim hold As FormClosingEventHandler = Sub(s, e)
                                                   closings += 1
                                                   e.Cancel = True
                                               End Sub
        ' The answers are used in order: No for the toolbar exit, then Yes for the menu exit.
        Ui.AnswerBox("No")
        Ui.AnswerBox("Yes")
        Ui.Run(Sub()
                   AddHandler FormMain.FormClosing, hold
                   FormMain.tbExit.PerformClick()
                   ' Recording the count between the clicks shows that No raised no close.
                   afterNo = closings
                   FormMain.mnuFileExit.PerformClick()
                   RemoveHandler FormMain.FormClosing, hold
               End Sub)
        Assert.Equal(0, afterNo)
        Assert.Equal(1, closings)
        ' Both clicks must ask the same question, once each.
        Assert.Equal(2, Ui.Messages.Where(Function(m) m.Contains("Exit application?")).Count())
    End Sub

    <Fact>
    Public Sub Redraw_ResizeDrawsTheCalculationAgain()
        Program.Design("R", "3.2", "4.572")
        Dim cleared, redrawn As Integer
        Ui.Run(Sub()
                   Application.DoEvents()
                   Using g = FormMain.CreateGraphics()
                       ' Painting over the client area with the back colour leaves no blue, so the
                       ' count below starts from zero.
                       g.Clear(FormMain.BackColor)
                   End Using
                   cleared = Program.Pixels(Program.Screen(), Color.Blue)
                   FormMain.Width += 20
                   ' Widening by 20 pixels and pumping messages must make the window repaint the
                   ' calculation sheet.
                   Application.DoEvents()
                   redrawn = Program.Pixels(Program.Screen(), Color.Blue)
               End Sub)
        Assert.Equal(0, cleared)
        Assert.True(redrawn > 100)
    End Sub

    <Fact>
    Public Sub ErrorLog_CaughtErrorIsWrittenToErrorTxtAndShown()
        Dim name = Path.Combine(Program.TempFolder(), "bad.slb")
        ' "many" cannot be read as a number, so ReadSlabData takes its error path.
        File.WriteAllLines(name, {"*VERSION 1.0.0.0", "*SLAB DATA*", "NDX:many"})
        Dim log = Path.Combine(Application.StartupPath, "Error.txt")
        ' The log is deleted first so that its contents come only from this test.
        File.Delete(log)
        Ui.Run(Sub() FormMain.ReadSlabData(name))
        Assert.Contains("ReadSlabData", File.ReadAllText(log))
        Assert.Contains("many", File.ReadAllText(log))
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("ReadSlabData: Error:"))

        ' A message with braces is logged as it is.
        File.WriteAllLines(name, {"*VERSION 1.0.0.0", "*SLAB DATA*", "NDX:{1}"})
        ' The log is not deleted again, so this check looks for "{1}" anywhere in the combined
        ' log.
        Ui.Run(Sub() FormMain.ReadSlabData(name))
        Assert.Contains("{1}", File.ReadAllText(log))
    End Sub
End Class
