''' <summary>
''' Defines one shared integer limit of 250, reachable program-wide without qualifying the module
''' name.
''' </summary>
Module Common
    Public Const maxLength As Integer = 250
End Module
