' Stand-in for Microsoft.VisualBasic.PowerPacks, which is not to be had here. The form only declares
' these shapes as decoration and never draws them, so the types are empty.
Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
    End Class

    Public Class LineShape
    End Class

    Public Class RectangleShape
    End Class

End Namespace
