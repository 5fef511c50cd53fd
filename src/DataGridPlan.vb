''' <summary>
''' The DataGrid that the plan is drawn on. Mono's DataGrid paints itself without raising its
''' Paint event, so this one raises Paint after the grid has painted, and DataGrid2_Paint draws
''' the image and the parcel outlines. Mono's DataGrid also fails when the focus leaves it with no
''' data source, which this one never has, so it leaves as a plain control does.
''' </summary>
Public Class DataGridPlan
    Inherits System.Windows.Forms.DataGrid

    Public Shadows Event Paint As PaintEventHandler

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        RaiseEvent Paint(Me, e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        If DataSource IsNot Nothing Then MyBase.OnLeave(e)
    End Sub
End Class
