''' <summary>
''' Its BackColor is the colour that clsZenroRel.InitBackColor gives every form.
''' </summary>
Public Class frmSplash
End Class
