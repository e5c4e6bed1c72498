''' <summary>
''' Turns ratio text into lists of worked steps. toFraction rewrites "a:b" as a fraction and adds
''' PolyOper's simplification steps. compare splits an equation of two ratios and converts each side
''' with toFraction. It then solves the equation of the two fractions and records whether the ratios
''' are equivalent.
''' </summary>
Public Class ratioOper
    Private _str, _left, _right As String
    ''' <summary>
    ''' ins must contain a colon, or the index (1) fails.
    ''' </summary>
    Public Sub New(ByVal ins As String)
        _str = ins
        _left = _str.Split(":")(0)
        _right = _str.Split(":")(1)

    End Sub
    Public Function toFraction() As StepHolder
        toFraction = New StepHolder
        ' For example, "2:3" becomes "(2)/(3)".
        Dim frac As String = "(" & _str.Replace(":", ")/(") & ")"
        Dim note As String = "Convert the ratio to a fraction by making the left side of the ratio the numerator and the right side the denominator."
        toFraction.add(frac, note, 1, "", "", False)
        toFraction.merge(New PolyOper(frac).simplify)

    End Function
    Public Function compare() As StepHolder
        compare = New StepHolder
        Dim tEq As New EquationStr(_str)
        compare.endPoly = "=" & tEq.rightSide.str
        Dim tFraction As StepHolder = New ratioOper(tEq.leftSide.str).toFraction
        compare.merge(tFraction)
        compare.endPoly = ""
        ' The left fraction's final form plus "=" is set as startPoly only while the right side's
        ' steps are merged.
        compare.startPoly = tFraction.last & "="
        tFraction = New ratioOper(tEq.rightSide.str).toFraction
        compare.merge(tFraction)
        compare.startPoly = ""
        compare.endPoly = ""
        ' compare.last is the joined fraction equation, which is solved for "x".
        compare.merge(New EquationOper(compare.last, "x", False, False, False, False).solve(False, False, False, False))

        If compare.alwaysTrue Then
            compare.add(_str, "Since the fractional versions of the ratios are equal, the ratios are equivalent.", 1, "", "", False)
            ' Example: +2:3=+4:6 gives 2:3=4:6.
            compare.altAnswers.Add(_str.TrimStart("+").Replace("$+", "$").Replace("=+", "="))
        Else
            ' Replacing "=" with "$" marks the ratios as unequal, so 1:2=2:3 is recorded as
            ' 1:2$2:3.
            compare.add(_str.Replace("=", "$"), "Since the fractional versions of the ratios are not equal, the ratios are not equivalent.", 1, "", "", False)
            compare.altAnswers.Add(_str.Replace("=", "$").TrimStart("+").Replace("$+", "$"))
        End If

    End Function
End Class
