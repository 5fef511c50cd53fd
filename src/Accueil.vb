' Declares the designer-managed half of the Accueil Windows Forms form, which holds a legacy
' MainMenu, panels of labels and text boxes, menu items, a TextBox, and a ListView with its column
' headers. Each of these is a Friend WithEvents field, so handler methods elsewhere in the
' assembly can bind to its events with Handles clauses. The constructor only calls
' InitializeComponent, and every control field is Nothing until it is assigned. Dispose releases
' the components container before the base form cleans up. A small set of private fields holds
' form-wide state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only when disposing is True, which means Dispose
        ' was called explicitly and not from the finalizer. The guard also skips the call when
        ' components was never assigned, which would otherwise throw a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the form's own handle and child
        ' controls are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This field is declared Private without WithEvents, so no Handles clause can target it, and
    ''' only code inside this class can reach it.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets a Handles clause rebind automatically when the field is reassigned. Friend
    ''' access lets other code in the same assembly reach the control directly.
    ''' </summary>
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents PanelEnrNPK As System.Windows.Forms.Panel
    Friend WithEvents TextEnrK As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextEnrP As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextEnrN As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanelConsTemps As System.Windows.Forms.Panel
    Friend WithEvents TextConsHeuresTot As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextConsHeuresHa As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PanelConsQte As System.Windows.Forms.Panel
    Friend WithEvents LabelConsQteHa As System.Windows.Forms.Label
    Friend WithEvents LabelConsQteTot As System.Windows.Forms.Label
    Friend WithEvents TextConsQteTot As System.Windows.Forms.TextBox
    Friend WithEvents TextConsQteHa As System.Windows.Forms.TextBox
    Friend WithEvents PanelConsSem As System.Windows.Forms.Panel
    Friend WithEvents TextConsDensDl As System.Windows.Forms.TextBox
    Friend WithEvents TextConsDensDm As System.Windows.Forms.TextBox
    Friend WithEvents TextConsDensHa As System.Windows.Forms.TextBox
    Friend WithEvents TextConsSemTot As System.Windows.Forms.TextBox
    Friend WithEvents TextConsSemHa As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextConsVariété As System.Windows.Forms.TextBox
    Friend WithEvents TextConsCulture As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuConsCampagne As System.Windows.Forms.MenuItem
    Friend WithEvents MenuConsCourParc As System.Windows.Forms.MenuItem
    Friend WithEvents MenuParcCarto As System.Windows.Forms.MenuItem
    Friend WithEvents MenuParcPlan As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuEnrEngraisPlans As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAide As System.Windows.Forms.MenuItem
    Friend WithEvents MenuParcAssol As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ListAssol As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuEnr As System.Windows.Forms.MenuItem
    Friend WithEvents TextManuel As System.Windows.Forms.TextBox

#Region "Variables"
    ''' <summary>
    ''' Class-level Dim fields are Private, so only this form's own code can read or change this
    ''' state.
    ''' </summary>
    Dim ProdActe As String
    Dim Consult As String
    ''' <summary>
    ''' This Integer field starts at 0 until it is assigned.
    ''' </summary>
    Dim Histo As Integer

    Dim NomFichierProp As String
    ''' <summary>
    ''' These Boolean fields start as False until code sets them.
    ''' </summary>
    Dim ConsParc As Boolean
    Dim ConsCamp As Boolean
    Dim Cartovue As Boolean
    Dim Ilot As Boolean
    ''' <summary>
    ''' These Decimal fields start at 0, and Decimal arithmetic on them avoids binary floating-point
    ''' rounding.
    ''' </summary>
    Dim BaseN As Decimal
    Dim BaseP As Decimal
    Dim BaseK As Decimal
#End Region

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
