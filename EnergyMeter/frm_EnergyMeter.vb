Imports System

Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

End Class
