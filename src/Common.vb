''' <summary>
''' Holds program-wide public variables that any code can read or change without qualification.
''' </summary>
Module Common
    Public WRoofAngle As Single
    Public PRoofAngle As Single
    Public RoofType As Integer
    Public RegKey As String
    Public WindImported As Boolean

End Module
