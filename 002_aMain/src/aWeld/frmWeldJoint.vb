Namespace aWeld

    Public Class frmWeldJoint

    End Class

End Namespace
