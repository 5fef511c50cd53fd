''' <summary>
''' Holds shared variables that any code in the assembly can read or set, each starting at False, 0
''' or Nothing until assigned.
''' </summary>
Module Module1
    Public Ilot As Boolean
    Public TotSAU As Double
    Public TotSAUE As Double
    Public Campagne As Integer
    Public AdresseImage As String
End Module
