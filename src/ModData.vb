Module ModData
    Public calc As New clsOperation
    Public Fileinfo As New clsFileManipulation
    ''' <summary>
    ''' Panel-wide design data; one shared copy lives in M.
    ''' </summary>
    Public Structure utama
        ''' <summary>
        ''' Byte limits fcu to 0–255; a larger value raises an OverflowException on assignment.
        ''' </summary>
        Public fcu As Byte '[N/mm²]' 'characteristic strength of concrete at 28 days'
        Public Cover As Single '[mm]' 
        Public density As Single

        Public SlabRef As String

        Public IL As Single '[kN/m²]' live load'
        Public DL As Single '[kN/m²]' dead load
        Public PtIL As Single '[kN/m²]' point load at live 
        Public PtDL As Single '[kN/m²]' point load at dead
        Public PtX As Single '[m]' 'point load for finite width'
        Public sw As Single 'self weight'
        Public lx As Single '[m]' 'clear span [longer span] in bending' 
        Public ly As Single '[m]' 'clear span [shorter span] in bending
        Public Thick As Single '[mm]'
        Public TypeOfPanel As String
        Public TypeSlab As String 'one way, two way, flat slab, cantilever slab, continuous

        ''' <summary>
        ''' Byte, so bar counts range 0–255.
        ''' </summary>
        Public Ndx As Byte 'number of bar-clear span[longer span]
        Public Ndy As Byte 'number of bar-clear span[shorter span]
        Public DBasic As Single
        Public DAllow As Single
        Public DActual As Single
        Public n As Single
        Public LFDL As Single 'Load Factor_DeadLoad'
        Public LFIL As Single 'Load Factor_imposed load'

    End Structure
    ''' <summary>
    ''' M is a structure, so a local copy taken from it does not update the shared data; assign
    ''' fields on M directly.
    ''' </summary>
    Public M As utama

    Public ErrorMsg() As String
    Public Structure Support
        ''' <summary>
        ''' Short, so fy holds at most 32767.
        ''' </summary>
        Public fy As Short  '[N/mm²]' 'characteristic strength of reinforcement'
        Public Asmin As Single 'Min Reinf.'
        Public Asmax As Single ' Max. Reinf. '
        Public ReinfType As String 'Top, Mid, Btm 

        Public EffD As Single '[mm]' 'lx and ly from the centre of rebar to concrete outer edge
        Public BetaM As Single ' Moment Coefficient '
        Public BetaV As Single ' Shear Coefficient 
        Public M As Single '[kNm]' Moment'
        Public V As Single '[kN]' Vertical Shear
        Public Vstress As String 'Type of shear stress Bs8110-83'
        Public vc As String
        Public Asreq As Single '[mm²]' 'area of reinforcements requires'
        Public Aspro As Single '[mm²]' Provide area of reinforcemens'
        Public RSize As Single '[mm]' 'dia of bars'
        Public RSpcX As Single '[mm]' 'spacing of bars - longer'
        Public RSpcY As Single '[mm]' 'spacing of bars - shorter'
        Public Nd As Boolean '[True/False] indicating No Deflecton Chck'
    End Structure

    Public ReadData As Boolean = False
    Public FileName As String

    ''' <summary>
    ''' One Support per location; assigning one to another copies every field.
    ''' </summary>
    Public MTp, MBtm, MLf, MRt, MMdX, MMdY As Support

End Module
