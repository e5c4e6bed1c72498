''' <summary>
''' Decides whether an equation holds for every value or for none by reducing each side with
''' PolyOper and comparing the resulting strings, then records that verdict as a single step.
''' </summary>
Public Class EquationOper
    Private _equation, _variable As String
    Public Sub New(ByVal equation As String, ByVal variable As String, ParamArray flags() As Boolean)
        _equation = equation
        _variable = variable
    End Sub
    Public Function solve(ParamArray flags() As Boolean) As StepHolder
        solve = New StepHolder(_equation)
        Dim tEq As New EquationStr(_equation)
        Dim left As String = New PolyOper(tEq.leftSide.str).simplify.last
        Dim right As String = New PolyOper(tEq.rightSide.str).simplify.last
        ' Equality is by text after reduction, so '(2)/(3)' and '4/6' both become '2/3' and match.
        solve.alwaysTrue = (left = right)
        solve.add(left & "=" & right, If(solve.alwaysTrue, "Both sides are equal, so every", "The sides differ, so no") & " value of " & _variable & " makes it true.", 1, _equation, "", False)
    End Function
End Class
