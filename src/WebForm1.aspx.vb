' Collects text typed into a box, adding each entry to a list box and a drop-down list and storing
' it in view state. After each add, the table is rebuilt from every stored entry: one row per
' entry, one cell per comma-separated part. On each load, the label reports the list box's current
' selection.
Imports System.Web.UI.WebControls

Public Class WebForm1
    Inherits System.Web.UI.Page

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

    Protected WithEvents ListBox1 As System.Web.UI.WebControls.ListBox
    Protected WithEvents DropDownList1 As System.Web.UI.WebControls.DropDownList
    Protected WithEvents Table1 As System.Web.UI.WebControls.Table

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		If Not (IsNothing(ListBox1.SelectedItem)) Then
			Label1.Text = "The selected item is: " & Server.HtmlEncode(ListBox1.SelectedItem.Text)
		Else
			Label1.Text = "No item is selected."
		End If
	End Sub

	Protected WithEvents butAdd As System.Web.UI.WebControls.Button
	Protected WithEvents Label1 As System.Web.UI.WebControls.Label
	Protected WithEvents txtSource As System.Web.UI.WebControls.TextBox

	Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
		Me.ListBox1.Items.Add(txtSource.Text)
		Me.DropDownList1.Items.Add(txtSource.Text)
		' The key is the count before adding, so entries get keys 0, 1, 2 in order, which
		' RebuildTable reads back by index.
		ViewState.Add(ViewState.Count(), txtSource.Text)

		RebuildTable()
	End Sub

	Private Sub RebuildTable()
		Dim arrCells() As String
		Dim x, y As Integer
		Dim cellValue As String
		Dim tr As TableRow
		Dim tc As TableCell
		For x = 0 To ViewState.Count - 1
			tr = New TableRow
			cellValue = ViewState.Item(x)
			' For example, "a,b" gives two cells, and text with no comma gives one.
			arrCells = Split(cellValue, ",")
			For y = 0 To UBound(arrCells)
				tc = New TableCell
				tc.Text = Server.HtmlEncode(arrCells(y))
				tr.Cells.Add(tc)
			Next
			Me.Table1.Rows.Add(tr)
		Next
	End Sub
End Class
