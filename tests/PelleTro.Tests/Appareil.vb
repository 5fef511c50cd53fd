Imports System.Diagnostics
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out a device-root folder for a test (the install files, the stand-ins and the sample
''' transfer of stubs/device), makes it the working folder, and drives the program's forms.
''' </summary>
Public Class Appareil
    Implements IDisposable

    Public ReadOnly Racine As String
    ''' <summary>The texts of the message boxes that the test answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Reponses As New Queue(Of String)
    Private WithEvents Minuterie As New Timer With {.Interval = 50}

    Public Shared ReadOnly Depot As String = TrouverDepot()

    Private Shared Function TrouverDepot() As String
        Dim Dossier As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(Dossier.FullName, "stubs", "device"))
            Dossier = Dossier.Parent
        End While
        Return Dossier.FullName
    End Function

    Public Sub New(Optional ByVal MotInit As String = "Client")
        Racine = Path.Combine(Path.GetTempPath(), "pelletro-" & Guid.NewGuid().ToString("N"))
        Dim Inst As String = Path.Combine(Racine, "Program Files", "PelleTroInst")
        Directory.CreateDirectory(Inst)
        CopierDossier(Path.Combine(Depot, "stubs", "device"), Path.Combine(Racine, "My Documents", "PelleTro"))
        For Each Fichier In Directory.GetFiles(Path.Combine(Depot, "src", "PelleTroInst"))
            File.Copy(Fichier, Path.Combine(Inst, Path.GetFileName(Fichier)))
        Next
        File.WriteAllText(Path.Combine(Inst, "Init.txt"), MotInit)
        File.Copy(Path.Combine(Depot, "stubs", "Carto", "bin", "Debug", "net48", "Carto.exe"), Path.Combine(Inst, "Carto.exe"))
        File.Copy(Path.Combine(Depot, "stubs", "iexplore", "bin", "Debug", "net48", "iexplore.exe"), Path.Combine(Racine, "iexplore.exe"))
        ' New Bitmap does not go through MONO_IOMAP: the image's device address is made a file name
        ' (a link that ln makes, since MONO_IOMAP would map the name's backslashes).
        Process.Start(New ProcessStartInfo("ln", "-s ""My Documents/PelleTro/Plan1.jpg"" ""\My Documents\PelleTro\Plan1.jpg""") With {.WorkingDirectory = Racine, .UseShellExecute = False}).WaitForExit()
        Environment.CurrentDirectory = Racine
        Depart()
    End Sub

    ''' <summary>A new start of the program: its module's values start empty.</summary>
    Private Shared Sub Depart()
        PelleTro.Module1.TotSAU = 0
        PelleTro.Module1.TotSAUE = 0
        PelleTro.Module1.Campagne = 0
        PelleTro.Module1.Ilot = False
        PelleTro.Module1.AdresseImage = Nothing
    End Sub

    Private Shared Sub FermerFenetres()
        For Each Fenetre As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            Fenetre.Dispose()
        Next
        PelleTro.My.MyProject.Forms.Accueil = Nothing
        PelleTro.My.MyProject.Forms.Plan = Nothing
    End Sub

    ''' <summary>The program quit and started again in this folder: its main window, loaded anew.</summary>
    Public Function Redemarrer() As PelleTro.Accueil
        FermerFenetres()
        Depart()
        Return Accueil()
    End Function

    ''' <summary>A device folder whose window opens without the plan.</summary>
    Public Shared Function SansPlan() As Appareil
        Dim Appareil As New Appareil()
        Appareil.Ecrire("EnCours\Image.txt", "N|" & vbCrLf)
        Return Appareil
    End Function

    Private Shared Sub CopierDossier(ByVal Source As String, ByVal Cible As String)
        Directory.CreateDirectory(Cible)
        For Each Fichier In Directory.GetFiles(Source)
            File.Copy(Fichier, Path.Combine(Cible, Path.GetFileName(Fichier)))
        Next
        For Each SousDossier In Directory.GetDirectories(Source)
            CopierDossier(SousDossier, Path.Combine(Cible, Path.GetFileName(SousDossier)))
        Next
    End Sub

    ''' <summary>A file of the device, by its path under My Documents\PelleTro.</summary>
    Public Function Chemin(ByVal Relatif As String) As String
        Return Path.Combine(Racine, "My Documents", "PelleTro", Relatif.Replace("\", "/"))
    End Function

    Public Function Lire(ByVal Relatif As String) As String
        Return File.ReadAllText(Chemin(Relatif))
    End Function

    Public Sub Ecrire(ByVal Relatif As String, ByVal Texte As String)
        File.WriteAllText(Chemin(Relatif), Texte)
    End Sub

    ''' <summary>A file of the device with one piece of its text replaced, as another transfer would write it.</summary>
    Public Sub Remplacer(ByVal Relatif As String, ByVal Ancien As String, ByVal Nouveau As String)
        Ecrire(Relatif, Lire(Relatif).Replace(Ancien, Nouveau))
    End Sub

    ''' <summary>The program's main window, loaded in this folder.</summary>
    Public Function Accueil() As PelleTro.Accueil
        Dim Fenetre = PelleTro.My.MyProject.Forms.Accueil
        If Not Fenetre.Visible Then Fenetre.Show()
        If Erreur IsNot Nothing Then Throw New Exception("Dans la fenêtre modale", Erreur)
        Return Fenetre
    End Function

    ''' <summary>Answers the next message boxes, in order, with the buttons named ("OK", "Yes", "No").</summary>
    Public Sub Repondre(ByVal ParamArray Boutons As String())
        For Each Bouton In Boutons
            Reponses.Enqueue(Bouton)
        Next
        Minuterie.Start()
    End Sub

    Private WithEvents Attente As New Timer With {.Interval = 100}
    Private Action As Action

    ''' <summary>Runs an action once the program waits in a modal window (a dialog that it shows).</summary>
    Public Sub Pendant(ByVal Quoi As Action)
        Action = Quoi
        Attente.Start()
    End Sub

    Private Erreur As Exception

    Private Sub Attente_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Attente.Tick
        Attente.Stop()
        Try
            Action()
        Catch ex As Exception
            ' A failure inside the dialog closes it and comes back to the test.
            Erreur = ex
            For Each Fenetre As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                If Fenetre.Modal Then Fenetre.Close()
            Next
        End Try
    End Sub

    Private Sub Minuterie_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Minuterie.Tick
        For Each Fenetre As Form In Application.OpenForms
            If Fenetre.GetType().Name <> "MessageBoxForm" OrElse Reponses.Count = 0 Then Continue For
            Messages.Add(CStr(Fenetre.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Fenetre)))
            Dim Bouton As String = Reponses.Dequeue()
            For Each Controle As Control In Fenetre.Controls
                If TypeOf Controle Is Button AndAlso Controle.Text.Replace("&", "") = Bouton Then CType(Controle, Button).PerformClick()
            Next
            Exit For
        Next
        If Reponses.Count = 0 Then Minuterie.Stop()
    End Sub

    ''' <summary>Raises a control's protected event method, as the device does on a tap or a focus change.</summary>
    Public Shared Sub Declencher(ByVal Cible As Object, ByVal Methode As String, ByVal Argument As EventArgs)
        Dim Info = Cible.GetType().GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {Argument.GetType()}, Nothing)
        Info.Invoke(Cible, New Object() {Argument})
    End Sub

    ''' <summary>A tap on one row of a list: that row alone is selected.</summary>
    Public Shared Sub Choisir(ByVal Liste As ListView, ByVal Texte As String)
        Liste.SelectedItems.Clear()
        For Each Ligne As ListViewItem In Liste.Items
            If Ligne.Text = Texte Then Ligne.Selected = True : Exit For
        Next
    End Sub

    ''' <summary>A click on a list's column header.</summary>
    Public Shared Sub ClicEntete(ByVal Liste As ListView, ByVal Colonne As Integer)
        Declencher(Liste, "OnColumnClick", New ColumnClickEventArgs(Colonne))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Minuterie.Stop()
        Attente.Stop()
        FermerFenetres()
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(Racine, True)
    End Sub
End Class
