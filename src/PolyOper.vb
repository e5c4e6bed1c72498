''' <summary>
''' Evaluates a numeric expression built from *, /, unary signs, parentheses and decimals as an
''' exact numerator/denominator pair of Longs, then reduces it; simplify resets the shared _pos
''' cursor and then drives the recursive product and factor parsers.
''' </summary>
Public Class PolyOper
    Private _str As String, _pos As Integer
    Public Sub New(ByVal ins As String)
        _str = ins
    End Sub
    Public Function simplify() As StepHolder
        simplify = New StepHolder(_str)
        _pos = 0
        Dim r() As Long = product()
        If r(1) = 0 Then Throw New DivideByZeroException()
        ' Multiplying the gcd by the denominator's sign keeps the denominator positive: (6)/(-3)
        ' gives 6/-3, so g = -3 and the result is '-2'.
        Dim g As Long = gcd(r(0), r(1)) * Math.Sign(r(1))
        Dim result As String = (r(0) \ g) & If(r(1) = g, "", "/" & (r(1) \ g))
        ' If the reduced text equals the input, no step is added and last returns the input.
        If result <> _str Then simplify.add(result, "Reduce the fraction to lowest terms.", 1, _str, "", False)
    End Function
    Private Function product() As Long()
        Dim r() As Long = factor()
        While _pos < _str.Length AndAlso "*/".Contains(_str(_pos))
            Dim op As Char = _str(_pos)
            _pos += 1
            Dim f() As Long = factor()
            If op = "/" Then f = {f(1), f(0)}
            r = {r(0) * f(0), r(1) * f(1)}
        End While
        Return r
    End Function
    Private Function factor() As Long()
        Dim c As Char = _str(_pos)
        If "+-(".Contains(c) Then
            _pos += 1
            Dim f() As Long = If(c = "(", product(), factor())
            If c = "(" Then _pos += 1
            Return {If(c = "-", -f(0), f(0)), f(1)}
        End If
        Dim start As Integer = _pos
        While _pos < _str.Length AndAlso (Char.IsDigit(_str(_pos)) Or _str(_pos) = ".")
            _pos += 1
        End While
        Dim num As String = _str.Substring(start, _pos - start) & "."
        ' The appended '.' guarantees a decimal part, so '1.5' gives 15/10 and '3' gives 3/1.
        Return {Long.Parse(num.Replace(".", "")), CLng(10 ^ num.Split(".")(1).Length)}
    End Function
    Private Function gcd(ByVal a As Long, ByVal b As Long) As Long
        Return If(b = 0, Math.Abs(a), gcd(b, a Mod b))
    End Function
End Class
