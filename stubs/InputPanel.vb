' Stand-in for the Windows CE soft keyboard (Microsoft.WindowsCE.Forms.InputPanel), a device part
' that no package serves. frmST only creates it; on a desktop there is no soft keyboard to show.
Namespace Global.Microsoft.WindowsCE.Forms
    Public Class InputPanel
    End Class
End Namespace
