''' <summary>
''' Uses inherited AbsOperBase behaviour, such as removeAbs, adding no members.
''' </summary>
Public Class AbsOper
    Inherits AbsOperBase
End Class
