Namespace Base
    ''' <summary>
    ''' A list shown in a DataGridView, with a button that clears it.
    ''' </summary>
    Public Class UserDGV
        Inherits UserControl

        ''' <summary>
        ''' AllowUserToAddRows is off so the grid shows only real rows, with no blank row for new
        ''' entries.
        ''' </summary>
        Friend WithEvents DataGridView1 As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
        Friend WithEvents btnClearList As New Button With {.Text = "Clear List", .Dock = DockStyle.Bottom}

        Public Sub New()
            ' The grid is added first, which puts it on top of the z-order, so the button docks to
            ' the bottom and the grid fills the space above it.
            Controls.AddRange({DataGridView1, btnClearList})
        End Sub

        Private Sub btnClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearList.Click
            ' A grid bound to a DataTable cannot have its rows cleared directly, so the table is
            ' emptied and the binding updates the grid.
            If TypeOf DataGridView1.DataSource Is DataTable Then
                CType(DataGridView1.DataSource, DataTable).Rows.Clear()
            Else
                ' An unbound grid holds its own rows, so they are removed here.
                DataGridView1.Rows.Clear()
            End If
        End Sub

    End Class
End Namespace
