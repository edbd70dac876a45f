''' <summary>
''' Application-wide events for the site.
''' </summary>
Public Class [Global]
    Inherits System.Web.HttpApplication

#Region " Component Designer Generated Code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

    'Required by the Web Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region

	''' <summary>
	''' BeginRequest and AuthenticateRequest fire on every request and Error on an unhandled
	''' exception; while empty they add no behaviour.
	''' </summary>
	Sub Application_BeginRequest(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Sub Application_AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

End Class
