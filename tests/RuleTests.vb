Imports System.IO
Imports Xunit

''' <summary>The rules, branches and refusals that the jobs rest on.</summary>
Public Class RuleTests
    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so this reset runs before each one
    ''' and no test sees the spans, ticks, messages or answers left by another.
    ''' </summary>
    Public Sub New()
        Program.Reset()
    End Sub

    <Fact>
    Public Sub RestrainedSlab_TakesTableCoefficientsAndTickedEdgeLosesItsSupportMoment()
        ' With lx = 3.2 and ly = 4.572, the four coefficients are taken for the ratio ly/lx of
        ' about 1.43.
        Program.Design("R", "3.2", "4.572")
        Assert.Equal("Four edge continuous", M.TypeOfPanel)
        Assert.Equal(0.051, MLf.BetaM, 3)
        Assert.Equal(0.032, MTp.BetaM, 3)
        Assert.Equal(0.038, MMdX.BetaM, 3)
        Assert.Equal(0.024, MMdY.BetaM, 3)
        ' Each moment is its coefficient times n times lx squared: 0.051 × 3.2 × 3.2 gives 0.52224
        ' times n.
        Assert.Equal(MLf.BetaM * M.n * M.lx * M.lx, MLf.M, 3)

        ' Ticking the top edge renames the panel and zeroes that edge's moment coefficient and
        ' moment, but its shear coefficient stays above zero and the opposite bottom edge keeps
        ' its moment.
        Program.Design("R", "3.2", "4.572", "T")
        Assert.Equal("One short edge discontinuous", M.TypeOfPanel)
        Assert.Equal(0, MTp.BetaM)
        Assert.Equal(0, MTp.M)
        Assert.True(MTp.BetaV > 0)
        Assert.True(MBtm.BetaM > 0)
    End Sub

    <Fact>
    Public Sub CantileverSlab_SupportMomentIsHalfNLxSquared()
        Program.Design("K", "1.5", "4")
        Assert.Equal("Cantilever Slab", M.TypeSlab)
        ' For a 1.5 cantilever the support moment is n × 1.5 × 1.5 / 2 = 1.125 n, and the shear is
        ' n × 1.5.
        Assert.Equal(M.n * 1.5 * 1.5 / 2, MLf.M, 3)
        Assert.Equal(M.n * 1.5, MLf.V, 3)
        Assert.Equal(0, MRt.M)
    End Sub

    <Fact>
    Public Sub ContinuousSlab_EndCoefficientsFollowTheTickedEdges()
        ' With no edge ticked, both ends take the same coefficient.
        Program.Design("C", "3.2", "7")
        Assert.Equal(0.063, MLf.BetaM, 3)
        Assert.Equal(0.063, MRt.BetaM, 3)

        ' Ticking the left end zeroes its moment, splits the shear 0.4 to 0.6 towards the right,
        ' and gives the right support and the midspan the same 0.086.
        Program.Design("C", "3.2", "7", "L")
        Assert.Equal("Three edges discont.(one long cont.)", M.TypeOfPanel)
        Assert.Equal(0, MLf.BetaM)
        Assert.Equal(0.4, MLf.BetaV, 3)
        Assert.Equal(0.086, MRt.BetaM, 3)
        Assert.Equal(0.6, MRt.BetaV, 3)
        Assert.Equal(0.086, MMdX.BetaM, 3)

        ' With both ends ticked, only the midspan coefficient is checked.
        Program.Design("C", "3.2", "7", "LR")
        Assert.Equal(0.125, MMdX.BetaM, 3)
    End Sub

    <Fact>
    Public Sub TypePanel_EdgeCountsNameThePanelAndBasicSpanDepth()
        Dim seen As New List(Of String)
        ' Records the panel label and M.DBasic after each change, so the list shows how they
        ' follow the ticks.
        Dim note As Action(Of frmData) = Sub(f) seen.Add(f.lblTypePanel.Text & " " & M.DBasic)
        Ui.Answer(Of frmData)(Sub(f)
                                  f.cmblx.Text = "3.2" : f.cmbly.Text = "4.572"
                                  f.rbRSlab.Checked = True
                                  ' All four ticks are cleared first, so each later tick adds
                                  ' exactly one discontinuous edge.
                                  f.chkTp.Checked = False : f.chkBtm.Checked = False : f.chkLf.Checked = False : f.chkRt.Checked = False
                                  f.chkTp.Checked = True : note(f)
                                  f.chkLf.Checked = True : note(f)
                                  f.chkBtm.Checked = True : note(f)
                                  f.chkRt.Checked = True : note(f)
                                  ' Switching to a cantilever with all four ticks still set
                                  ' changes only the basic ratio and the label.
                                  f.rbCantSlab.Checked = True : note(f)
                                  f.cmdCancel.PerformClick()
                              End Sub)
        ' The data form opens from the menu click, so its answer has to be queued before this
        ' line.
        Ui.Run(Sub() FormMain.mnuDataInput.PerformClick())
        ' The basic ratio stays 26 from one to three discontinuous edges, falls to 20 at four, and
        ' is 7 for the cantilever.
        Assert.Equal({"One short edge discontinuous 26",
                      "Two adjacent edges discontinuous 26",
                      "Three edges discont.(one long cont.) 26",
                      "Four edges discont. 20",
                      "Three edges discont.(one long cont.) 7"}, seen)
    End Sub

    <Fact>
    Public Sub DataForm_RefusesLxLongerThanLyAndNonNumericSpans()
        Dim stayed As Boolean
        Ui.Answer(Of frmData)(Sub(f)
                                  f.rbRSlab.Checked = True
                                  f.cmblx.Text = "5" : f.cmbly.Text = "4"
                                  f.cmdOK.PerformClick()
                                  f.cmblx.Text = "abc"
                                  f.cmdOK.PerformClick()
                                  ' Read after both refusals, this shows the form stayed open
                                  ' instead of closing.
                                  stayed = f.Visible
                                  ' Valid spans are restored before Cancel, so closing does not
                                  ' depend on a refused value.
                                  f.cmblx.Text = "3.2" : f.cmbly.Text = "4.572"
                                  f.cmdCancel.PerformClick()
                              End Sub)
        Ui.Run(Sub() FormMain.mnuDataInput.PerformClick())
        Assert.True(stayed)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Lx>Ly"))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Invalid data for valid abc"))
        Assert.NotEqual(DialogResult.OK, FormData.DialogResult)
    End Sub

    <Fact>
    Public Sub DefaultForm_RefusesNonNumericBoxAndSavesNothing()
        Dim stayed As Boolean
        Ui.Answer(Of frmDefault)(Sub(f)
                                     f.txtDensity.Text = "heavy"
                                     f.cmdOK.PerformClick()
                                     stayed = f.Visible
                                     f.txtDensity.Text = "24"
                                     f.Close()
                                 End Sub)
        Ui.Run(Sub() FormMain.mnuDataDefault.PerformClick())
        Assert.True(stayed)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Invalid data for valid heavy"))
        ' A refused value must leave no user defaults file beside the program.
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "userdefault.dft")))
    End Sub

    <Fact>
    Public Sub ReinforcementForm_RefusesAnUnsetSpacing()
        Program.Design("R", "3.2", "4.572")
        Dim stayed As Boolean
        Ui.Answer(Of frmReinfLayout)(Sub(f)
                                         Dim spacing = f.cmbTpSpcSec.Text
                                         ' The spacing is blanked only for the OK click and is put
                                         ' back before the form closes.
                                         f.cmbTpSpcSec.Text = ""
                                         f.btnOK.PerformClick()
                                         stayed = f.Visible
                                         f.cmbTpSpcSec.Text = spacing
                                         f.Close()
                                     End Sub)
        Ui.Run(Sub() FormMain.mnuDataReinf.PerformClick())
        Assert.True(stayed)
        ' Exactly one message must name this spacing, so the refusal is reported once.
        Assert.Single(Ui.Messages, Function(m) m.Contains("Secondary top spacing not set."))
    End Sub

    <Fact>
    Public Sub ReadSlabData_RefusesAnotherMajorVersionAndReadsItsOwn()
        Program.Design("R", "3.2", "4.572")
        Dim name = Path.Combine(Program.TempFolder(), "version.slb")
        ModData.FileName = name
        Ui.Run(Sub() FormMain.mnuFileSave.PerformClick())
        ' Every LX: line becomes LX:3, so a successful read shows as M.lx changing from 3.2 to 3.
        Dim lines = File.ReadAllLines(name).Select(Function(l) If(l.StartsWith("LX:"), "LX:3", l)).ToArray()

        lines(0) = "*VERSION 2.0.0.0"
        File.WriteAllLines(name, lines)
        Ui.Run(Sub() FormMain.ReadSlabData(name))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("Incompatiple version"))
        ' A refused file leaves the spans as they were.
        Assert.Equal(3.2, M.lx, 3)

        ' A version with major number 1 is read, as the test name puts it.
        lines(0) = "*VERSION 1.9.0.0"
        File.WriteAllLines(name, lines)
        Ui.Run(Sub() FormMain.ReadSlabData(name))
        Assert.Equal(3, M.lx, 3)
    End Sub

    <Fact>
    Public Sub Open_ConvertsAnOldSetFileBesideTheSlabFile()
        Program.Design("R", "3.2", "4.572")
        Dim folder = Program.TempFolder()
        Dim name = Path.Combine(folder, "legacy" & Guid.NewGuid().ToString("N") & ".slb")
        ModData.FileName = name
        Ui.Run(Sub() FormMain.mnuFileSave.PerformClick())
        ' With the .dft gone, only the .set written next lies beside the slab file.
        File.Delete(Path.ChangeExtension(name, ".dft"))
        Dim setFile = Path.ChangeExtension(name, ".set")
        ' Five lines of quoted, comma-separated values hold 16 values in all.
        File.WriteAllLines(setFile, {"""30"",""300"",""35"",""23"",""30""", """1.5"",""1.7""",
                                     """0.25"",""3.5"",""260""", """0.15"",""3.8"",""460""", """0.13"",""3.9"",""480"""})
        ' With no current file name, Open goes through the file dialog that AnswerFile answers.
        ModData.FileName = ""
        Ui.AnswerFile(name)
        Ui.Run(Sub() FormMain.mnuFileOpen.PerformClick())
        Assert.False(File.Exists(setFile))
        ' The old file is kept under its name with "old" appended.
        Assert.True(File.Exists(Path.Combine(folder, Path.GetFileNameWithoutExtension(setFile) & "old.set")))
        Dim settings = File.ReadAllLines(Path.ChangeExtension(name, ".dft"))
        ' The .dft holds the same 16 values, unquoted, one per line, in the order they were read.
        Assert.Equal({"30", "300", "35", "23", "30", "1.5", "1.7", "0.25", "3.5", "260", "0.15", "3.8", "460", "0.13", "3.9", "480"}, settings)
        Assert.Equal("460", FormDefault.txtYfy.Text)
        Assert.Equal(1.5, M.LFDL, 3)
        ' Reloads the defaults from slabdefault.dft, so the converted values do not carry over
        ' into later work.
        Ui.Run(Sub() ReadUserSetting("slabdefault.dft", True))
    End Sub
End Class
