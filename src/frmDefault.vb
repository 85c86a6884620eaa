''' <summary>
''' Edits design defaults in sixteen text boxes and pushes five of them into ModData.M. On load it
''' reads "userdefault.dft", then copies the boxes into ModData.M. OK saves to the same file only
''' when every box passes CheckValid, copies the boxes again and closes. The Default button reads
''' "slabdefault.dft" instead.
''' </summary>
Friend Class frmDefault 
    Dim tempMinSpc, tempMaxSpc, tempCover, tempDensity As String
    Dim tempfcu, tempRAsmin, tempRAsmax, tempRfy, tempYAsmin As String
    Dim tempYAsmax, tempYfy, tempBRCAsmin, tempBRCRAsmax, tempBRCRfy As String
    Dim strtmpRBarSize, strtmpYBarSize, strtmpBRCBarSize, strtmpLFDL As String
    Dim strtmpLFIL As String

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The checks run in order, and the first box that fails CheckValid ends the handler.
        ' Nothing is then saved or assigned, and the form stays open.
        If modFunction.CheckValid(txtSpcMin) = False Then Exit Sub
        If modFunction.CheckValid(txtSpcMax) = False Then Exit Sub
        If modFunction.CheckValid(txtCover) = False Then Exit Sub
        If modFunction.CheckValid(txtfcu) = False Then Exit Sub
        If modFunction.CheckValid(txtDensity) = False Then Exit Sub
        If modFunction.CheckValid(txtLFDL) = False Then Exit Sub
        If modFunction.CheckValid(txtLFIL) = False Then Exit Sub
        If modFunction.CheckValid(txtRAsmin) = False Then Exit Sub
        If modFunction.CheckValid(txtRAsmax) = False Then Exit Sub
        If modFunction.CheckValid(txtRfy) = False Then Exit Sub
        If modFunction.CheckValid(txtYAsmin) = False Then Exit Sub
        If modFunction.CheckValid(txtYAsmax) = False Then Exit Sub
        If modFunction.CheckValid(txtYfy) = False Then Exit Sub
        If modFunction.CheckValid(txtBRCAsmin) = False Then Exit Sub
        If modFunction.CheckValid(txtBRCAsmax) = False Then Exit Sub
        If modFunction.CheckValid(txtBRCfy) = False Then Exit Sub

        ' Saving comes before AssignInitialData, so ModData.M changes only after the file has been
        ' written.
        modFunction.WriteUserSetting("userdefault.dft", True)
        AssignInitialData()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Cover, LFDL and LFIL go through NCSng, while density and fcu go through NCByte. No other box
    ''' is read here.
    ''' </summary>
    Public Sub AssignInitialData()
        ModData.M.Cover = ModData.calc.NCSng(txtCover.Text)
        ModData.M.density = ModData.calc.NCByte(txtDensity.Text)
        ModData.M.fcu = ModData.calc.NCByte(txtfcu.Text)
        ModData.M.LFDL = ModData.calc.NCSng(txtLFDL.Text)
        ModData.M.LFIL = ModData.calc.NCSng(txtLFIL.Text)
    End Sub
    Private Sub frmDefault_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' AssignInitialData runs after the read, so ModData.M takes the box values as they stand
        ' once ReadUserSetting returns.
        modFunction.ReadUserSetting("userdefault.dft", True)
        AssignInitialData()
    End Sub
    Private Sub cmdDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault.Click
        ' This handler only reads. ModData.M and "userdefault.dft" change only if OK is clicked
        ' afterwards.
        modFunction.ReadUserSetting("slabdefault.dft", True)
    End Sub
End Class
