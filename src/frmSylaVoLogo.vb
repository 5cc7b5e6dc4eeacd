''' <summary>
''' The logo strip that frmLogon shows just above itself.
''' </summary>
Public Class frmSylaVoLogo

End Class
