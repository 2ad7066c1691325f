Partial Class Form_GUI
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_Job15 As Label
    Friend WithEvents Button_Job14 As Button
    Friend WithEvents Button_Out14 As Button
    Friend WithEvents ProgressBar_Job14 As ProgressBar
    Friend WithEvents Label_Res14 As Label
    Friend WithEvents Label_Job14 As Label
End Class
