Namespace aWeld

    Public Class frmWeldJointPic

    End Class

End Namespace
