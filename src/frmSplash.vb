''' <summary>
''' The start-up screen that Class1.Main shows for about four seconds before frmMain.
''' </summary>
Public Class frmSplash
End Class
