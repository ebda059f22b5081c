Namespace aWeld

    Public Class frmWeldFatigue

    End Class

End Namespace
