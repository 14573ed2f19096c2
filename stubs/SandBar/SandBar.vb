' Stand-in for the commercial TD.SandBar toolbar library, which no registry serves: plain
' WinForms controls with only the members that Principal.Designer.vb sets, so that the main
' window can be built and opened. No docking, moving or toolbar behaviour.

''' <summary>A panel that shows its Text as a caption above its client panel.</summary>
Public Class ContainerBar
    Inherits Panel

    Public Property AddRemoveButtonsVisible As Boolean
    Public Property Closable As Boolean
    Public Property DrawActionsButton As Boolean
    Public Property Guid As Guid
    Public Property Movable As Boolean
    Public Property Resizable As Boolean

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, 0, 0, Width, 24)
        e.Graphics.DrawString(Text, Font, SystemBrushes.ActiveCaptionText, 4, 5)
    End Sub
End Class

Public Class ContainerBarClientPanel
    Inherits Panel
End Class

Public Class ToolBarContainer
    Inherits Control

    Public Property Manager As SandBarManager
End Class

Public Class SandBarManager
    Inherits System.ComponentModel.Component

    Public Property OwnerForm As Form
    Public Property TopContainer As ToolBarContainer
    Public Property BottomContainer As ToolBarContainer
    Public Property LeftContainer As ToolBarContainer
    Public Property RightContainer As ToolBarContainer
End Class
