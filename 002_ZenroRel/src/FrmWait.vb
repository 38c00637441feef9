''' <summary>
''' Shown modeless by clsZenroRel.WaitFrmStart/WaitFrmShow/WaitFrmEnd: a message and a progress bar.
''' </summary>
Public Class FrmWait
End Class
