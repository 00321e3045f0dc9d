Imports System.Timers.Timer
Imports MCP39Fxxx_Driver.MCP39Fxxx_Driver
Imports KeyboardClass.KeyboardClass
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

End Class
