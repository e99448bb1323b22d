Namespace FPM
''' <summary>
''' The licence agreement shown before anything else. Only the Yes button lets the program go on;
''' formMain_Load ends the program on any other answer.
''' </summary>
Public Class frmLicence

End Class
End Namespace
