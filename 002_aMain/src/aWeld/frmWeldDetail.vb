Namespace aWeld

    Public Class frmWeldDetail

    End Class

End Namespace
