Namespace aWeld

    Public Class frmWeldFatiguePic

    End Class

End Namespace
