''' <summary>
''' Collects the steps of a worked answer; startPoly and endPoly wrap every added or merged
''' expression, and last gives the newest expression or the start text.
''' </summary>
Public Class StepHolder
    Public startPoly As String = "", endPoly As String = ""
    Public alwaysTrue As Boolean
    Public altAnswers As New List(Of String)
    Public steps As New List(Of StepItem)
    Private _start As String
    Public Sub New(Optional ByVal start As String = Nothing)
        _start = start
    End Sub
    Public Sub add(ByVal expr As String, ByVal msg As String, ByVal level As Integer, ByVal part As String, ByVal linkName As String, ParamArray flags() As Boolean)
        steps.Add(New StepItem With {.expr = startPoly & expr & endPoly, .msg = msg, .part = part})
        setTutorialLastStep(level, linkName)
    End Sub
    Public Sub setTutorialLastStep(ByVal level As Integer, ByVal linkName As String)
        ' Level indexes the four-slot links array (0 to 3) of the newest step, so at least one
        ' step must already exist.
        steps(steps.Count - 1).links(level) = linkName
    End Sub
    Public Sub merge(ByVal other As StepHolder)
        For Each s As StepItem In other.steps
            ' Wraps the other holder's expressions again with this holder's affixes and clones
            ' links so the two items share no array; altAnswers are not merged.
            steps.Add(New StepItem With {.expr = startPoly & s.expr & endPoly, .msg = s.msg, .part = s.part, .links = s.links.Clone})
        Next
        alwaysTrue = other.alwaysTrue
    End Sub
    Public Function last() As String
        Return If(steps.Count = 0, _start, steps(steps.Count - 1).expr)
    End Function
End Class

Public Class StepItem
    Public expr, msg, part As String
    Public links(3) As String
End Class
