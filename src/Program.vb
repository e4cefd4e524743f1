''' <summary>The start: runs the form whose class name is the first argument, e.g. SQLApp.</summary>
Module Program
    <STAThread()> Sub Main(ByVal args() As String)
        Dim form As Form = CType(Activator.CreateInstance(Type.GetType("SampleApps." & args(0), True)), Form)
        AddHandler form.Load, AddressOf GiveEmptyGridsATable
        Application.Run(form)
    End Sub

    ''' <summary>
    ''' Mono's DataGrid throws when it loses the focus while it has no data source, which a grid that
    ''' the form fills only later does at the first click elsewhere; an empty table stands in.
    ''' </summary>
    Private Sub GiveEmptyGridsATable(ByVal sender As Object, ByVal e As EventArgs)
        For Each grid As DataGrid In CType(sender, Form).Controls.OfType(Of DataGrid)()
            If grid.DataSource Is Nothing Then grid.DataSource = New DataTable()
        Next
    End Sub
End Module
