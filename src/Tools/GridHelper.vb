Namespace Tools
''' <summary>
''' Context menus of the order screen's grids. Each opens the given menu over the grid at the mouse
''' pointer. The qualified callers name it Tools.GridHelper; the bare callers reach it through the
''' project's import of Tools.
''' </summary>
Module GridHelper
    Private Sub 메뉴보이기(ByVal grid As DataGridView, ByVal menu As ContextMenuStrip)
        If grid Is Nothing OrElse menu Is Nothing Then Exit Sub
        menu.Show(grid, grid.PointToClient(Cursor.Position))
    End Sub

    ''' <summary>
    ''' Opens the menu for a right-clicked cell of the order grid.
    ''' </summary>
    Public Sub ShowCellContextMenu(ByVal sender As Object, ByVal e As EventArgs, ByVal grid As DataGridView, ByVal menu As ContextMenuStrip)
        메뉴보이기(grid, menu)
    End Sub

    ''' <summary>
    ''' Opens the menu for a right-clicked row of a customer grid.
    ''' </summary>
    Public Sub ShowRowContextMenu(ByVal sender As Object, ByVal e As EventArgs, ByVal grid As DataGridView, ByVal menu As ContextMenuStrip)
        메뉴보이기(grid, menu)
    End Sub

    ''' <summary>
    ''' Opens the row menu of the items grid.
    ''' </summary>
    Public Sub 예시_컨텍스트메뉴_보여주기(ByVal sender As Object, ByVal e As EventArgs, ByVal grid As DataGridView, ByVal menu As ContextMenuStrip)
        메뉴보이기(grid, menu)
    End Sub

    ''' <summary>
    ''' Opens the menu of the order list grid.
    ''' </summary>
    Public Sub ShowGridMenu(ByVal sender As Object, ByVal grid As DataGridView, ByVal menu As ContextMenuStrip)
        메뉴보이기(grid, menu)
    End Sub
End Module
End Namespace
