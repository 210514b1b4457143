''' <summary>
''' The buttons carry DialogResult Yes and No; the caller ends the program on anything but Yes.
''' </summary>
Public Class LicenseDialog

End Class
