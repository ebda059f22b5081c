Namespace aWeld

    Public Class frmWeldFatigueTable

    End Class

End Namespace
