<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Plan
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Plan))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.OpenFileDialogImages = New System.Windows.Forms.OpenFileDialog()
        Me.DataGrid2 = New DataGridPlan()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListViewBTI = New System.Windows.Forms.ListView()
        Me.LabelCouleur = New System.Windows.Forms.Label()
        Me.BTI = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button2Remplace = New System.Windows.Forms.Button()
        Me.Button2Ajout = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2Close = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList()
        Me.ToolBar = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialogImages
        '
        Me.OpenFileDialogImages.Filter = "Images(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF"
        Me.OpenFileDialogImages.InitialDirectory = "PelleTro"
        '
        'DataGrid2
        '
        Me.DataGrid2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGrid2.ColumnHeadersVisible = False
        Me.DataGrid2.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.RowHeadersVisible = False
        Me.DataGrid2.Size = New System.Drawing.Size(240, 265)
        Me.DataGrid2.TabIndex = 12
        '
        'ListBox2
        '
        Me.ListBox2.Location = New System.Drawing.Point(2, 77)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(223, 100)
        Me.ListBox2.TabIndex = 13
        Me.ListBox2.Visible = False
        '
        'ListViewBTI
        '
        Me.ListViewBTI.Location = New System.Drawing.Point(-4, 110)
        Me.ListViewBTI.Name = "ListViewBTI"
        Me.ListViewBTI.Size = New System.Drawing.Size(234, 35)
        Me.ListViewBTI.TabIndex = 14
        Me.ListViewBTI.Visible = False
        '
        'LabelCouleur
        '
        Me.LabelCouleur.Location = New System.Drawing.Point(63, 117)
        Me.LabelCouleur.Name = "LabelCouleur"
        Me.LabelCouleur.Size = New System.Drawing.Size(100, 20)
        Me.LabelCouleur.Text = "Label1"
        Me.LabelCouleur.Visible = False
        '
        'BTI
        '
        Me.BTI.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.BTI.Location = New System.Drawing.Point(98, 117)
        Me.BTI.Name = "BTI"
        Me.BTI.Size = New System.Drawing.Size(30, 20)
        Me.BTI.TabIndex = 91
        Me.BTI.TabStop = False
        Me.BTI.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.Button2Remplace)
        Me.Panel2.Controls.Add(Me.Button2Ajout)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Button2Close)
        Me.Panel2.Location = New System.Drawing.Point(11, 45)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(205, 165)
        Me.Panel2.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox2.Location = New System.Drawing.Point(3, 28)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(199, 109)
        Me.TextBox2.TabIndex = 10
        '
        'Button2Remplace
        '
        Me.Button2Remplace.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button2Remplace.Location = New System.Drawing.Point(142, 142)
        Me.Button2Remplace.Name = "Button2Remplace"
        Me.Button2Remplace.Size = New System.Drawing.Size(60, 20)
        Me.Button2Remplace.TabIndex = 6
        Me.Button2Remplace.Text = "Remplacer"
        '
        'Button2Ajout
        '
        Me.Button2Ajout.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button2Ajout.Location = New System.Drawing.Point(72, 142)
        Me.Button2Ajout.Name = "Button2Ajout"
        Me.Button2Ajout.Size = New System.Drawing.Size(60, 20)
        Me.Button2Ajout.TabIndex = 5
        Me.Button2Ajout.Text = "Ajouter"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 18)
        '
        'Button2Close
        '
        Me.Button2Close.BackColor = System.Drawing.Color.Red
        Me.Button2Close.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button2Close.ForeColor = System.Drawing.Color.White
        Me.Button2Close.Location = New System.Drawing.Point(182, 1)
        Me.Button2Close.Name = "Button2Close"
        Me.Button2Close.Size = New System.Drawing.Size(20, 20)
        Me.Button2Close.TabIndex = 1
        Me.Button2Close.Text = " X"
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageList.Images.Clear()
        Me.ImageList.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        '
        'ToolBar
        '
        Me.ToolBar.Buttons.Add(Me.ToolBarButton1)
        Me.ToolBar.Buttons.Add(Me.ToolBarButton2)
        Me.ToolBar.Buttons.Add(Me.ToolBarButton3)
        Me.ToolBar.Buttons.Add(Me.ToolBarButton4)
        Me.ToolBar.ImageList = Me.ImageList
        Me.ToolBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBar.Name = "ToolBar"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        '
        'Plan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BTI)
        Me.Controls.Add(Me.LabelCouleur)
        Me.Controls.Add(Me.ListViewBTI)
        Me.Controls.Add(Me.DataGrid2)
        Me.Controls.Add(Me.ListBox2)
        Me.Menu = Me.mainMenu1
        Me.Name = "Plan"
        Me.Text = "*** GalreNia - CulturesPAC"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialogImages As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DataGrid2 As DataGridPlan
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListViewBTI As System.Windows.Forms.ListView
    Friend WithEvents LabelCouleur As System.Windows.Forms.Label
    Friend WithEvents BTI As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2Remplace As System.Windows.Forms.Button
    Friend WithEvents Button2Ajout As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2Close As System.Windows.Forms.Button
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
End Class
