''' <summary>
''' Declares a class with one member, a private Settings field.
''' </summary>
Public Class frmSettings
    Private Settings As Settings
End Class
