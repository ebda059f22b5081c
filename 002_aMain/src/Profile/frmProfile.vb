Namespace Profile

    Public Class frmProfile

    End Class

End Namespace
