''' <summary>
''' Wraps one term's text; absNoSign strips every leading '+' and '-'.
''' </summary>
Public Class ExprStr
    Public str As String
    Public Sub New(ByVal ins As String)
        str = ins
    End Sub
    Public Function absNoSign() As String
        Return str.TrimStart("+", "-")
    End Function
End Class
