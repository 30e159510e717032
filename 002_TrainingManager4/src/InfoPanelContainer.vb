''' <summary>
''' Panel subclass that adds no members or behavior of its own.
''' </summary>
Public Class InfoPanelContainer
    Inherits System.Windows.Forms.Panel
End Class
