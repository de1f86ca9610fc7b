''' <summary>
''' Master page code-behind whose empty Load handler adds nothing beyond MasterPage's own behavior.
''' </summary>
Public Class Layout
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
