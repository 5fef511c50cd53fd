Imports System.IO
Imports System.Text
Imports System.Windows.Forms.DataGridTableStyle
Imports System.Windows.Forms.DataGridColumnStyle
Imports System.Globalization.CultureInfo
Imports Microsoft.WindowsCE.Forms

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Private Function AppelPlan()
        Dim Chemin As String = "My Documents\PelleTro\EnCours\Image.txt"
        Dim MonStream As New StreamReader(Chemin, System.Text.Encoding.Default)
        Dim ContenuImage As String = MonStream.ReadToEnd()
        MonStream.Close()
        If Mid(ContenuImage, 1, 1) = "O" Then
            ' Skips the first two characters and the last two. For example, a 20-character file
            ' yields the 16 characters starting at position 3. A file starting with "O" but
            ' shorter than four characters raises an error, since no handler is active here.
            AdresseImage = Mid(ContenuImage, 3, Len(ContenuImage) - 4)
            ' AdresseImage is assigned before the dialog opens.
            Plan.ShowDialog()
        End If
    End Function

#Region "Subs"

    ' Cette procedure est exécutée au chargement du programme. Elle permet d'actualiser les différents
    ' dossiers pour qu'ils soient propres. Sans cela, certaines actions ne marche pas
    Private Function Initialisation()
        ' Any failing step is skipped and the following steps still run.
        On Error Resume Next
        Dim dir0 As DirectoryInfo
        Dim Chemin As String

        ' Création du répertoire EnCours pour les opérations temporaires.
        ' Il faut toujours supprimer les éléments de EnCours après utilisation.
        Chemin = "My Documents\PelleTro\EnCours"
        ' CreateDirectory leaves an existing folder and its contents in place; it takes the system's
        ' separator, since Mono maps no backslash there.
        dir0 = Directory.CreateDirectory(Replace(Chemin, "\", Path.DirectorySeparatorChar))
        ' Création du répertoire Histo pour stocker les parcelles avec enregistrement (pour transmission).
        Chemin = "My Documents\PelleTro\Histo"
        dir0 = Directory.CreateDirectory(Replace(Chemin, "\", Path.DirectorySeparatorChar))
        ' Création du répertoire Prop pour stocker le fichiers de propriétes.
        Chemin = "My Documents\PelleTro\Prop"
        dir0 = Directory.CreateDirectory(Replace(Chemin, "\", Path.DirectorySeparatorChar))
        ' ImText must exist before the writer below opens its file.
        Chemin = "My Documents\PelleTro\ImText"
        dir0 = Directory.CreateDirectory(Replace(Chemin, "\", Path.DirectorySeparatorChar))
        ' Enregistrement dans le fichier ListCourImage pour gérer les Images.
        Dim MonStream2 As New StreamWriter("My Documents\PelleTro\ImText\ListCourImages.txt", False,
                                           System.Text.Encoding.UTF8)
        ' Append is False, so the file is reset to the single line "0" on every start.
        With MonStream2
            .WriteLine("0")
            .Close()
        End With
    End Function


    ' Procedure permettant d'actualiser l'affichage panel par panel et l'affichage des barres de Mneu
    ' en fonction de l'état du programme
    Private Function Affichages()
        ListCourParc.Visible = True
        ListHisto.Visible = False
        ListHisto.Items.Clear()
        ListAssol.Visible = False
        ListAssol.Items.Clear()
        ' Plus filtre sur la parcelle
        PanelListe.Visible = False
        ' Plus filtre sur Produit
        ListProduit.Visible = False
        ListProduit.Items.Clear()
        ' Plus Enregistrement
        PanelEnr.Visible = False
        PanelEnrNPK.Visible = False
        PanelEnrSem.Visible = False
        ' Plus Consultations
        PanelCons.Visible = False
        ' On enlève le contenu des boites de consultations pour ne pas confondre
        TextConsDate.Text = ""
        TextConsParc.Text = ""
        TextConsIntit.Text = ""
        TextConsQteHa.Text = ""
        TextConsQteTot.Text = ""
        ' Every refresh returns the screen to the default orientation.
        SystemSettings.ScreenOrientation = ScreenOrientation.Angle0
        ' LeSIP is disabled on every refresh.
        LeSIP.Enabled = False
    End Function


    ' Procédure permettant d'actualiser la liste des Parcelles
    Private Function RechargeParcelles()
        Dim S As Integer
        Dim C As Integer
        Affichages()
        ' The handler is installed after Affichages, so errors raised there go to the caller
        ' instead of being absorbed here.
        On Error GoTo mgr
        ListCourParc.Visible = True
        ListCourParc.BringToFront()
        ListParc.Items.Clear()
        ListParc.Visible = True
        ListParc.BringToFront()


        ' Lecture dans le fichier ParcAssol
        Dim Chemin2 As String = "My Documents\PelleTro\Histo\ParcAssol.txt"
        Dim MonStream2 As New StreamReader(Chemin2, System.Text.Encoding.Default)
        Dim ContenuParcAssol As String = MonStream2.ReadToEnd()
        ContenuParcAssol = Trim(ContenuParcAssol)
        MonStream2.Close()
        ' The first and last characters of the trimmed file are dropped before parsing. An empty
        ' or missing file raises an error here, and the handler leaves ListParc empty.
        Dim ContenuPrefixe As String = Mid(ContenuParcAssol, 2, Len(ContenuParcAssol) - 2)

        Dim NumPar As String
        Dim Registre As String
        Dim NumIlot As String
        Dim SurfCad As String
        Dim SurfPAC As String
        Dim Annee As String
        Dim NomPar As String
        Dim Culture As String
        Dim NumPlan As String
        Dim Famille As String
        Dim Item As ListViewItem
        For S = 1 To Len(ContenuPrefixe)
            If Asc(Mid(ContenuPrefixe, S, 1)) = 13 Then ' Marqueur de fin d'enregistrement dans le fichier (Sauvegarde)
                ' Each record is the 161 characters just before its carriage return, so C is the
                ' record's first character. For example, a CR at S = 162 gives C = 1. A CR found
                ' earlier than position 162 makes C zero or negative, Mid then raises an error,
                ' and the handler ends the whole load with only the rows added so far.
                C = S - 161
                Item = New ListViewItem
                ' Fields are fixed width with one separator character between them. The last
                ' field, NumPlan, ends at C + 160, which is the character just before the CR.
                NumPar = Trim(Mid(ContenuPrefixe, C, 5))
                Registre = Mid(ContenuPrefixe, C + 6, 3)
                NumIlot = Mid(ContenuPrefixe, C + 10, 3)
                NomPar = Mid(ContenuPrefixe, C + 14, 40)
                SurfCad = Mid(ContenuPrefixe, C + 55, 6)
                SurfPAC = Mid(ContenuPrefixe, C + 62, 6)
                Annee = Mid(ContenuPrefixe, C + 69, 4)
                ' Only rows whose four-character field matches Campagne are listed. Val gives 0
                ' for a blank field, so such rows show only when Campagne is 0.
                If Val(Annee) <> Campagne Then
                    Continue For
                End If
                Culture = Mid(ContenuPrefixe, C + 74, 40)
                Famille = Mid(ContenuPrefixe, C + 115, 40)
                NumPlan = Mid(ContenuPrefixe, C + 156, 5)

                ' A blank or non-numeric identifier gives Val = 0, and that row is dropped.
                If Val(NumPar) <> 0 Then
                    Item.Text = NumPar
                    Item.SubItems.Add(Registre)
                    Item.SubItems.Add(NumIlot)
                    Item.SubItems.Add(Trim(NomPar))
                    ' Val stops reading at the comma, so a comma becomes a dot: "12,50" becomes
                    ' "12.50" and "0,75" becomes "0.75".
                    If InStr(SurfCad, ",") > 0 Then SurfCad = Replace(SurfCad, ",", ".")
                    Item.SubItems.Add(Trim(SurfCad))
                    If InStr(SurfPAC, ",") > 0 Then SurfPAC = Replace(SurfPAC, ",", ".")
                    Item.SubItems.Add(Trim(SurfPAC))
                    Item.SubItems.Add(Annee)
                    Item.SubItems.Add(Trim(Culture))
                    Item.SubItems.Add(Trim(Famille))
                    Item.SubItems.Add(Trim(NumPlan))
                    ListParc.Items.Add(Item)
                End If
            End If
        Next S

L0:
        Exit Function

mgr:
        Resume L0

    End Function


#End Region

End Class
