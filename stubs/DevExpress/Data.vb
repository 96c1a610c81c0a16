' Stand-in for the vendor's DevExpress.Data namespace: VirtualServerModeSource is only declared by a form
' and used by no code there, so it is an empty component.
Namespace DevExpress.Data

    Public Class VirtualServerModeSource
        Inherits Component
    End Class

End Namespace
