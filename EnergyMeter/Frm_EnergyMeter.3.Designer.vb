Partial Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

End Class
