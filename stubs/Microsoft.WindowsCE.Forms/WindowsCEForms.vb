' Stand-in for the Pocket PC's Microsoft.WindowsCE.Forms: this host has no device, so the soft
' keyboard and the screen orientation only keep the values they are given.
Namespace Microsoft.WindowsCE.Forms

    Public Enum ScreenOrientation
        Angle0 = 0
        Angle90 = 90
    End Enum

    Public Class SystemSettings
        Public Shared Property ScreenOrientation As ScreenOrientation = ScreenOrientation.Angle0
    End Class

    Public Class InputPanel
        Inherits System.ComponentModel.Component
        Public Property Enabled As Boolean
    End Class

End Namespace
