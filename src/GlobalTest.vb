''' <summary>
''' Holds one public ArrayList that starts empty and that any code in the program can read or
''' change.
''' </summary>
Module GlobalTest
    Public globalSubjIds As New ArrayList
End Module
