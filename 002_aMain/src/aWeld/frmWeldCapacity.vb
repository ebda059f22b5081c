Namespace aWeld

    Public Class frmWeldCapacity

    End Class

End Namespace
