Namespace Material

    Public Class frmMaterial

    End Class

End Namespace
