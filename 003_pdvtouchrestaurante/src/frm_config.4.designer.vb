Partial Class frm_config
    Inherits System.Windows.Forms.Form

End Class
