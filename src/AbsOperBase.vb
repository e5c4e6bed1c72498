''' <summary>
''' Turns the absolute value of a single constant term into a one-step explanation. removeAbs fills
''' a StepHolder only when insideAbs has no variable and exactly one term, and otherwise returns it
''' empty.
''' </summary>
Public MustInherit Class AbsOperBase
    Public Sub New()
    End Sub
    Public Function removeAbs(ByVal insideAbs As ComplexPolyStr, ByVal beforeabs As String, ByVal afterabs As String) As StepHolder
        Dim tmpHolder As New StepHolder(Nothing)
        Dim tmpInsideAbs As ExprStr
        Dim exprStr As String
        Dim msg As String
        If (insideAbs.hasVariableNoConst = False) Then
            If (insideAbs.numberOfTerms = 1) Then
                tmpInsideAbs = New ExprStr(insideAbs.getExpr(0).str)
                tmpHolder.startPoly = beforeabs
                tmpHolder.endPoly = afterabs
                Const linkName As String = "The_Real_Number_System.htm#Absolute_Value"
                ' The result always carries an explicit plus sign in front of absNoSign.
                exprStr = "+" & tmpInsideAbs.absNoSign
                msg = "The absolute value of #" & tmpInsideAbs.str & "# is #" & exprStr & "#, so the absolute value symbols can be removed."
                ' Parentheses are left off only when nothing but an optional "+" comes before and
                ' nothing comes after.
                If ((beforeabs = "" Or beforeabs = "+") And afterabs = "") Then
                    tmpHolder.add(exprStr, msg, 1, insideAbs.str, linkName, False, False, False)
                Else
                    tmpHolder.add("(" & exprStr & ")", msg, 1, insideAbs.str, linkName, False, False, False)
                End If
                ' Tutorial steps 2 and 3 share the step's link.
                tmpHolder.setTutorialLastStep(2, linkName)
                tmpHolder.setTutorialLastStep(3, linkName)
            End If
        End If
        Return tmpHolder
    End Function
End Class
