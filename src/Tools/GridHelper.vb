Namespace Tools
''' <summary>
''' Context menus of the order screen's grids. Each opens the given menu over the grid at the mouse
''' pointer. The qualified callers name it Tools.GridHelper; the bare callers reach it through the
''' project's import of Tools.
''' </summary>
Module GridHelper
    ''' <summary>
    ''' Opens the menu for a right-clicked cell or row of the order, customer and items grids.
    ''' </summary>
    Public Sub ShowCellContextMenu(ByVal sender As Object, ByVal e As EventArgs, ByVal grid As DataGridView, ByVal menu As ContextMenuStrip)
        menu.Show(grid, grid.PointToClient(Cursor.Position))
    End Sub

    ''' <summary>
    ''' Opens the menu of the order list grid.
    ''' </summary>
    Public Sub ShowGridMenu(ByVal sender As Object, ByVal grid As DataGridView, ByVal menu As ContextMenuStrip)
        ShowCellContextMenu(sender, Nothing, grid, menu)
    End Sub
End Module
End Namespace
