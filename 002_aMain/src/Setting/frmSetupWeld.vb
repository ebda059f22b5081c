Namespace Setting

    Public Class frmSetupWeld

    End Class

End Namespace
