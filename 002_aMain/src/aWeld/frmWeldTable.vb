Namespace aWeld

    Public Class frmWeldTable

    End Class

End Namespace
