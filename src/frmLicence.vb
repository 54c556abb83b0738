''' <summary>
''' Licence dialog shown by frmMain_Load before anything else. Accepting returns
''' DialogResult.Yes; declining or closing the window returns anything else and ends the program.
''' </summary>
Public Class frmLicence

End Class
