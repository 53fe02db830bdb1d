''' <summary>
''' Shown while EDOKA closes: EDOKAMain.Office_Freigeben and WordLib.Office_Freigeben move ProgressBar1 while Word and
''' Excel are released.
''' </summary>
Public Class frmWaitforClosing

End Class
