''' <summary>
''' Values shared by Form1's calculation, condition and path routines.
''' </summary>
Public Module Module1
    ''' <summary>
    ''' Pass count, from the tool row or the edited pass count.
    ''' </summary>
    Public nr As Integer
    ''' <summary>
    ''' ae is the whole radial depth, aez its share per pass.
    ''' </summary>
    Public ae, aez As Double
    ''' <summary>
    ''' hzai is the material name; xpos, ipos and zpos are the words of the block being written;
    ''' rpm2 and vf2 are the spindle speed and feed as written in the NC text.
    ''' </summary>
    Public hzai, xpos, ipos, zpos, rpm2, vf2 As String
End Module
