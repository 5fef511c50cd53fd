<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FertilPlan
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListPlan = New System.Windows.Forms.ListView
        Me.ColumnHeaderCode = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderProduit = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderQteHa = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderN = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderP = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderK = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderObs = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'ListPlan
        '
        Me.ListPlan.Columns.Add(Me.ColumnHeaderCode)
        Me.ListPlan.Columns.Add(Me.ColumnHeaderProduit)
        Me.ListPlan.Columns.Add(Me.ColumnHeaderQteHa)
        Me.ListPlan.Columns.Add(Me.ColumnHeaderN)
        Me.ListPlan.Columns.Add(Me.ColumnHeaderP)
        Me.ListPlan.Columns.Add(Me.ColumnHeaderK)
        Me.ListPlan.Columns.Add(Me.ColumnHeaderObs)
        Me.ListPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListPlan.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ListPlan.FullRowSelect = True
        Me.ListPlan.Name = "ListPlan"
        Me.ListPlan.View = System.Windows.Forms.View.Details
        '
        Me.ColumnHeaderCode.Text = "No"
        Me.ColumnHeaderCode.Width = 30
        Me.ColumnHeaderProduit.Text = "Produit"
        Me.ColumnHeaderProduit.Width = 120
        Me.ColumnHeaderQteHa.Text = "Qté/Ha"
        Me.ColumnHeaderQteHa.Width = 50
        Me.ColumnHeaderN.Text = "N"
        Me.ColumnHeaderN.Width = 35
        Me.ColumnHeaderP.Text = "P2O5"
        Me.ColumnHeaderP.Width = 35
        Me.ColumnHeaderK.Text = "K2O"
        Me.ColumnHeaderK.Width = 35
        Me.ColumnHeaderObs.Text = "Observations"
        Me.ColumnHeaderObs.Width = 120
        '
        'FertilPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ListPlan)
        Me.Name = "FertilPlan"
        Me.Text = "Plan de fertilisation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListPlan As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderProduit As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderQteHa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderN As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderP As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderK As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderObs As System.Windows.Forms.ColumnHeader
End Class
