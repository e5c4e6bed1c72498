Public Class SidePairCong
    ''' <summary>
    ''' The single As clause makes both side1 and side2 String.
    ''' </summary>
    Public side1, side2 As String
    ''' <summary>
    ''' Starts False by default.
    ''' </summary>
    Public congruent As Boolean
End Class

Public Class SegStepPair
    Public name As String
    Public stepId As String
End Class

Public Class IdStepPair
    Public id As String
    Public stepId As String
End Class
