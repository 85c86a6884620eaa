Option Explicit On
Imports VB = Microsoft.VisualBasic 'To use vbcrlf = vb.constants
Imports System.Runtime.InteropServices
Imports System.IO        'To use streams

Module ModSlab

    Public Structure DEVICE_ID
        'The size, in bytes, of the structure.
        Private dwSize As Integer
        ' The byte offset from the beginning of the device information 
        ' to the beginning of the data to be read.
        Private dwPresetIDOffset As Integer
        ' The length of the data to be read.
        Private dwPresetIDBytes As Integer
        ' The byte offset from the beginning of the device information 
        ' to the beginning of the data to be read.
        Private dwPlatformIDOffset As Integer
        ' The length of the data to be read.
        Private dwPlatformIDBytes As Integer
    End Structure

    Enum ProgType
        Demo = 1
        Nodongle = 2
        dongle = 3
    End Enum

    Public m_Calc As Boolean = False
    Public m_DrawGraphic As Boolean = False

    ''' <summary>
    ''' These forms are created once, when the module is first used, and the same instances are
    ''' reused.
    ''' </summary>
    Public FormMain As New frmMainSlab
    Public FormReinf As New frmReinfLayout
    Public FormData As New frmData
    Public FormDefault As New frmDefault

    Public Developer As Boolean = False
    Public AppType As ProgType = ProgType.Nodongle



    Sub Main()
        ' Runs before ShowDialog so the defaults exist before the main window is first displayed.
        InitializeData()
        ' ShowDialog blocks until the main window closes. Main then returns and the program ends.
        FormMain.ShowDialog() ' Open Form1
    End Sub


    Public Sub InitializeData()

        ModData.M.LFDL = 1.4
        ModData.M.LFIL = 1.6
        ModData.M.DBasic = 26

        ModData.M.DL = 0
        ModData.M.IL = 0
        ModData.M.lx = 0
        ModData.M.ly = 0
        ModData.MTp.RSize = 7
        ModData.MBtm.RSize = 7
        ModData.MLf.RSize = 7
        ModData.MRt.RSize = 7
        ModData.MMdX.RSize = 7
        ModData.MMdY.RSize = 7

        ModData.MTp.fy = 250
        ModData.MBtm.fy = 250
        ModData.MLf.fy = 250
        ModData.MRt.fy = 250
        ModData.MMdX.fy = 250
        ModData.MMdY.fy = 250

        ModData.M.Thick = 125
        EffecDepth()

        ModData.MTp.ReinfType = "R"
        ModData.MBtm.ReinfType = "R"
        ModData.MLf.ReinfType = "R"
        ModData.MRt.ReinfType = "R"
        ModData.MMdX.ReinfType = "R"
        ModData.MMdY.ReinfType = "R"

        M.TypeOfPanel = "Four edge continuous"

        ' An upper bound of 1 gives a two-element array, indices 0 and 1, both Nothing.
        ModData.ErrorMsg = New String(1) {}

    End Sub

    ''' <summary>
    ''' Shifts each character code up by one, so "AB" becomes "BC". Decrypt undoes it.
    ''' </summary>
    Function Encrypt(ByVal InText As String) As String
        Dim OutText As String = ""
        Dim I, Instringlength As Integer
        ' If a character cannot be converted, the error is reported and the text built so far is
        ' returned. A Nothing input returns "".
        Try
            Instringlength = InText.Length()
            For I = 0 To Instringlength - 1
                Dim Charcode As Char = CType(InText.Substring(I, 1), Char)
                OutText = OutText & Chr(Asc(Charcode) + 1)
            Next

        Catch ex As Exception
            calc.ProgramError(ex.Message, "Encrypt")
            MsgBox("Error: " & ex.Message(), , "Encrypt")
        End Try

        Return OutText
    End Function

    Function Decrypt(ByVal InText As String) As String
        Dim OutText As String = ""
        Dim I, Instringlength As Integer
        Try

            Instringlength = InText.Length()
            For I = 0 To Instringlength - 1
                Dim charcode As Char = CType(InText.Substring(I, 1), Char)
                ' Reverses the +1 shift of Encrypt, so "BC" becomes "AB".
                OutText = OutText & Chr(Asc(charcode) - 1)
            Next
        Catch ex As Exception
            calc.ProgramError(ex.Message, "Decrypt")
            MsgBox("Error: " & ex.Message(), , "Decrypt")
        End Try
        Return OutText

    End Function

End Module
