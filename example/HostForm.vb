''' <summary>A host for the search panel: it loads the panel's lists once the panel has loaded, and shows
''' the picked student's DB code and course in its title.</summary>
Public Class HostForm
    Inherits Form

    Private WithEvents Search As New UC_SearchStudent

    Public Sub New()
        ClientSize = Search.Size
        Controls.Add(Search)
    End Sub

    Private Sub Search_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Search.Load
        Search.LoadAfterParent()
    End Sub

    Private Sub Search_ClickGridEX() Handles Search.ClickGridEX
        Text = Search.RWCodBELVENOR & " " & Search.RWCurso
    End Sub

    Public Shared Sub Main()
        Application.Run(New HostForm)
    End Sub
End Class
