' Extension helpers for WebGUI grids, list views and control trees, plus inclusive range checks.
' Clear and ClearRows empty a grid or list view and refresh it. LastRow returns the last data row,
' stepping past the new-row placeholder. DisposeChildren tears a control tree down depth-first.
' SkipCellClick uses the Integer IsBetween to decide whether a cell event should be ignored.
Imports Gizmox.WebGUI.Forms
Public Module UiExtensions
    <System.Runtime.CompilerServices.Extension> _
    Public Sub Clear(grid As DataGridView)
        grid.EndEdit()
        grid.ClearSelection()
        grid.Rows.Clear()
        grid.Update()
    End Sub

    <System.Runtime.CompilerServices.Extension> _
    Public Sub ClearRows(ByRef lv As ListView)
        lv.Items.Clear()
        lv.Update()
    End Sub

    <System.Runtime.CompilerServices.Extension> _
    Public Function LastRow(grid As DataGridView) As DataGridViewRow
        Dim i As Integer = grid.Rows.Count - 1
        ' With 5 rows and the placeholder row on, i is 3, because index 4 is the placeholder.
        If grid.AllowUserToAddRows Then i = i - 1
        Return grid.Rows(i)
    End Function

    <System.Runtime.CompilerServices.Extension> _
    Public Sub DisposeChildren(control As Control)
        Try
            Dim controle As Control
            ' ToArray takes a snapshot, so disposing children cannot change the collection being
            ' enumerated.
            For Each controle In control.Controls.Cast(Of Control).ToArray()
                ' Recursing first disposes grandchildren before their parent.
                If controle.HasChildren Then DisposeChildren(controle)

                ' A control that fails to unregister or dispose is skipped, so the loop goes on
                ' with the rest.
                Try
                    controle.UnregisterClientAction()
                    controle.Dispose()
                    controle = Nothing
                Catch
                End Try

            Next
            control.Controls.Clear()
            control.Update()
        Catch
        End Try
    End Sub

    <System.Runtime.CompilerServices.Extension> _
    Public Function SkipCellClick(dg As DataGridView, e As DataGridViewCellEventArgs) As Boolean
        ' A header click gives RowIndex -1, which falls outside 0..Count-1, so the click is
        ' skipped. Or evaluates all three tests.
        Return (Not IsBetween(e.RowIndex, 0, dg.Rows.Count - 1)) Or (dg.CurrentRow Is Nothing) Or (dg.Rows.Count = 0)
    End Function

    <Runtime.CompilerServices.Extension> _
    Public Function IsBetween(ByVal int As Integer, ByVal min As Integer, ByVal max As Integer) As Boolean
        Return (int >= min) AndAlso (int <= max)
    End Function

    <Runtime.CompilerServices.Extension> _
    Public Function IsBetween(ByVal int As Double, ByVal min As Double, ByVal max As Double) As Boolean
        Return (int >= min) AndAlso (int <= max)
    End Function

    <Runtime.CompilerServices.Extension> _
    Public Function IsBetween(ByVal int As Long, ByVal min As Long, ByVal max As Long) As Boolean
        Return (int >= min) AndAlso (int <= max)
    End Function

    <Runtime.CompilerServices.Extension> _
    Public Function IsBetween(ByVal int As Date, ByVal min As Date, ByVal max As Date) As Boolean
        Return (int >= min) AndAlso (int <= max)
    End Function

End Module
