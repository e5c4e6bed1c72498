''' <summary>
''' Runs each command-line argument as a job: 'a|b|c' calls removeAbs on b with prefix a and suffix
''' c, text containing '=' compares ratios, and anything else becomes a fraction; each step is
''' printed.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        For Each arg As String In args
            Dim parts() As String = arg.Split("|")
            Dim holder As StepHolder = If(parts.Length = 3, New AbsOper().removeAbs(New ComplexPolyStr(parts(1)), parts(0), parts(2)), If(arg.Contains("="), New ratioOper(arg).compare, New ratioOper(arg).toFraction))
            For Each s As StepItem In holder.steps
                Console.WriteLine(s.expr & "   " & s.msg)
            Next
            If holder.altAnswers.Count > 0 Then Console.WriteLine("Alternatives: " & String.Join(", ", holder.altAnswers))
        Next
    End Sub
End Module
