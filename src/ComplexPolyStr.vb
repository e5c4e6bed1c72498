''' <summary>
''' Splits a polynomial string into top-level terms, keeping each sign with its term, and hands the
''' terms out as ExprStr objects.
''' </summary>
Public Class ComplexPolyStr
    Public str As String
    Private _terms As New List(Of String)
    Public Sub New(ByVal ins As String)
        str = ins
        Dim depth, start As Integer
        For i As Integer = 0 To ins.Length - 1
            depth += If(ins(i) = "(", 1, If(ins(i) = ")", -1, 0))
            ' Splits only outside parentheses, never at index 0 and never right after an operator,
            ' so '2*-3' stays one term.
            If "+-".Contains(ins(i)) And depth = 0 And i > 0 AndAlso Not "*/^+-".Contains(ins(i - 1)) Then
                _terms.Add(ins.Substring(start, i - start))
                start = i
            End If
        Next
        _terms.Add(ins.Substring(start))
    End Sub
    Public Function numberOfTerms() As Integer
        Return _terms.Count
    End Function
    Public Function getExpr(ByVal i As Integer) As ExprStr
        Return New ExprStr(_terms(i))
    End Function
    Public Function hasVariableNoConst() As Boolean
        ' Removes 'pi' and every 'e' before looking for a letter, so '-2pi' counts as having no
        ' variable.
        Return str.Replace("pi", "").Replace("e", "") Like "*[a-zA-Z]*"
    End Function
End Class
