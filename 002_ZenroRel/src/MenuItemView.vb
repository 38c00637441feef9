''' <summary>
''' Menu strip item that also holds a reference to a View.
''' </summary>
Class MenuItemView
    Inherits ToolStripMenuItem

#Region " View "
    Public View As View
#End Region

End Class
