Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_OMLimit As Label
End Class
