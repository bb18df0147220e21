' Stand-in for the Janus Ribbon (a commercial control no registry serves): only the types and members
' that ClassLibrary1 uses. It shows the tabs' captions across the top and lays out the first tab's
' groups: each command's control where the designer placed it, captioned at its left, and each
' button command as a small button in a column right of its group's controls.
Namespace Janus.Windows.Ribbon

    Public Enum Office2007ColorScheme
        [Default]
    End Enum

    Public Enum CommandSizeStyle
        [Default]
    End Enum

    Public Class CommandEventArgs
        Inherits EventArgs
    End Class

    Public Class CommandBase
        Public Property Key As String
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class ContainerControlCommand
        Inherits CommandBase
        Public Property Control As Control
        Public Property ControlWidth As Integer
    End Class

    Public Class ButtonCommand
        Inherits CommandBase
        Public Property Enabled As Boolean = True
        Public Property ImageIndex As Integer = -1
        Public Property SizeStyle As CommandSizeStyle

        Public Event Click(ByVal sender As Object, ByVal e As CommandEventArgs)

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, New CommandEventArgs)
        End Sub
    End Class

    Public Class RibbonGroup
        Public ReadOnly Property Commands As New List(Of CommandBase)
        Public Property ImageKey As String
        Public Property Key As String
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class RibbonTab
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
        Public Property Key As String
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class SuperTip
        Public Property AutoPopDelay As Integer
        Public Property Font As Font
        Public Property ImageList As ImageList
    End Class

    Public Class Ribbon
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public ReadOnly Property SuperTipComponent As New SuperTip
        Public Property ImageList As ImageList
        Public Property Office2007ColorScheme As Office2007ColorScheme
        Public Property ShowCaptionBar As Boolean
        Public Property ShowControlBoxButton As Boolean
        Public Property ShowCustomizeButton As Boolean
        Public Property ShowQuickCustomizeMenu As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim left As Integer = 4
            For Each tab As RibbonTab In Tabs
                ' Tab captions are plain labels, so clicking one never brings up that tab's
                ' groups, unlike a ribbon's tabs.
                Dim caption As New Label With {.Text = tab.Text, .AutoSize = True, .Location = New Point(left, 6)}
                Controls.Add(caption)
                left += caption.PreferredWidth + 16
            Next
            If Tabs.Count = 0 Then Return
            For Each group As RibbonGroup In Tabs(0).Groups
                Dim right As Integer = 0
                Dim top As Integer = Integer.MaxValue
                For Each command As ContainerControlCommand In group.Commands.OfType(Of ContainerControlCommand)()
                    If command.Control Is Nothing Then Continue For
                    right = Math.Max(right, command.Control.Right)
                    top = Math.Min(top, command.Control.Top)
                    If command.Text <> "" Then
                        Dim caption As New Label With {.Text = command.Text, .AutoSize = True}
                        caption.Location = New Point(command.Control.Left - caption.PreferredWidth - 2, command.Control.Top + 3)
                        Controls.Add(caption)
                    End If
                Next
                For Each command As ButtonCommand In group.Commands.OfType(Of ButtonCommand)()
                    ' Enabled is copied only once, here. Setting a command's Enabled after EndInit
                    ' leaves its button as it was, unlike the Janus Ribbon, whose buttons follow
                    ' the property.
                    Dim button As New Button With {.Name = command.Name, .Location = New Point(right + 4, top), .Size = New Size(20, 20), .Enabled = command.Enabled}
                    If ImageList IsNot Nothing AndAlso command.ImageIndex >= 0 Then button.Image = ImageList.Images(command.ImageIndex)
                    AddHandler button.Click, Sub() command.RaiseClick()
                    Controls.Add(button)
                    top += 22
                Next
            Next
        End Sub
    End Class

End Namespace
