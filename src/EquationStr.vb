''' <summary>
''' Holds the text before and after the first '=' as two ExprStr sides.
''' </summary>
Public Class EquationStr
    Public leftSide, rightSide As ExprStr
    Public Sub New(ByVal ins As String)
        leftSide = New ExprStr(ins.Split("=")(0))
        rightSide = New ExprStr(ins.Split("=")(1))
    End Sub
End Class
