Namespace aWeld

    Public Class frmWeldCapacityPic

    End Class

End Namespace
