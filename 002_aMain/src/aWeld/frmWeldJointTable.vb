Namespace aWeld

    Public Class frmWeldJointTable

    End Class

End Namespace
