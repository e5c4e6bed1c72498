''' <summary>
''' Pins the expected step text, links and alternatives for the removeAbs, term-splitting, ratio,
''' simplify and compare jobs, using exprs to gather the step expressions.
''' </summary>
Public Class JobTests
    Private Function exprs(ByVal holder As StepHolder) As String()
        Return holder.steps.Select(Function(s) s.expr).ToArray
    End Function
    <Fact>
    Public Sub removeAbsAddsOneStepOrNone()
        Dim holder As StepHolder = New AbsOper().removeAbs(New ComplexPolyStr("-3"), "5+", "")
        ' The '-3' comes back as '(+3)' behind the '5+' prefix; a variable term gives no step.
        Assert.Equal({"5+(+3)"}, exprs(holder))
        Assert.Equal("The_Real_Number_System.htm#Absolute_Value", holder.steps(0).links(3))
        Assert.Empty(New AbsOper().removeAbs(New ComplexPolyStr("x"), "", "").steps)
    End Sub
    <Fact>
    Public Sub termAndVariableRules()
        Assert.Equal("-(4-x)", New ComplexPolyStr("2x+1-(4-x)").getExpr(2).str)
        Assert.Equal(1, New ComplexPolyStr("2*-3").numberOfTerms)
        Assert.False(New ComplexPolyStr("-2pi").hasVariableNoConst)
    End Sub
    <Fact>
    Public Sub toFractionReducesRatio()
        Assert.Equal({"(4)/(6)", "2/3"}, exprs(New ratioOper("4:6").toFraction))
    End Sub
    <Fact>
    Public Sub simplifyRules()
        Assert.Equal("-2", New PolyOper("(6)/(-3)").simplify.last)
        ' The input is 15/10 ÷ 1/2 = 30/10, and 30/10 ÷ 9/2 = 60/90, which the gcd of 30 reduces
        ' to 2/3.
        Assert.Equal("2/3", New PolyOper("(1.5)/(1/2)/(9/2)").simplify.last)
        Assert.Throws(Of DivideByZeroException)(Function() New PolyOper("(1)/(0)").simplify)
    End Sub
    <Fact>
    Public Sub compareGivesBothOutcomes()
        Dim holder As StepHolder = New ratioOper("2:3=4:6").compare
        Assert.Equal({"(2)/(3)=4:6", "2/3=4:6", "2/3=(4)/(6)", "2/3=2/3", "2/3=2/3", "2:3=4:6"}, exprs(holder))
        Assert.Equal({"2:3=4:6"}, holder.altAnswers)
        ' Unequal ratios give an alternative with '$' in place of '='.
        Assert.Equal({"2:3$4:5"}, New ratioOper("2:3=4:5").compare.altAnswers)
    End Sub
End Class
