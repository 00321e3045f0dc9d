''' <summary>
''' Declares a public class whose body defines no fields, methods or events.
''' </summary>
Public Class frm_AutoCalibration

End Class
