Public Class DataGrid
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Public so the page's binding expressions can reach it.
    ''' </summary>
    Public arrData() As String = New String() {"This", "that", "and", "the", "other"}

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Protected WithEvents DataGrid2 As System.Web.UI.WebControls.DataGrid

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Runs on every load, postbacks included, so the grid is rebound from arrData each time.
		Page.DataBind()
	End Sub

End Class
