Namespace aWeld

    Public Class frmWeldDetailPic

    End Class

End Namespace
