' Menu and list handlers of the Accueil form switch screens, set shared form state (Histo,
' ProdActe, NomFichierProp, ConsParc, ConsCamp, Cartovue and others) and read fixed-width text
' files under My Documents\PelleTro. Each recording menu sets a product category, its proposal
' file name and a Histo code before calling FichiersProp, which takes no arguments. Selecting a
' ListHisto row reopens the history file or the in-progress file for that row's category. It finds
' the record whose number matches the row and fills the PanelCons detail panels, using a layout
' chosen from the category text. Other items parse AssolRecap.txt into ListAssol, or launch
' Carto.exe, the help page, or the Plan and FertilPlan forms, and many handlers begin with
' Affichages.
Imports System.IO
Imports System.Text
Imports System.Math
Imports Microsoft.WindowsCE.Forms

Imports System.Runtime

Partial Public Class Accueil

    Inherits System.Windows.Forms.Form

    '****************************************************
    'Choix historique General
    '****************************************************

    Private Sub ListHisto_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListHisto.SelectedIndexChanged

        ' Any runtime error jumps to Erreur and resumes at Fin, so the handler simply exits. This
        ' includes SelectedIndices(0) failing when the event fires with no row selected.
        On Error GoTo Erreur

        ' The panel is hidden and its main fields cleared before anything can fail, so an error or
        ' an unmatched record leaves no details from the previous selection on screen.
        PanelCons.Visible = False
        TextConsDate.Text = ""
        TextConsParc.Text = ""
        TextConsIntit.Text = ""
        TextConsQteHa.Text = ""
        TextConsQteTot.Text = ""

        'marquage des produits
        Dim ligne As String
        Dim c As Integer
        Dim indice As Integer
        ' Subitem 3 holds the category, which both names the file and selects the record layout.
        ' Subitem 5 holds the record number that is compared with the first five characters of
        ' each record.
        indice = ListHisto.SelectedIndices(0)
        Dim ligneListe As String
        ligneListe = Trim(ListHisto.Items(indice).SubItems(3).Text)
        Dim NoInterListe As Integer
        NoInterListe = Val(ListHisto.Items(indice).SubItems(5).Text)

        'détection de l'historique ou histo 200 : en cours

        Dim nomHisto As String

        ' Histo values of 200 or more read EnCours\<category>.txt. The recording menus below set
        ' codes from 1 to 41, which read Histo\Histo<category>.txt.
        If Histo >= 200 Then
            nomHisto = "My Documents\PelleTro\EnCours\" & ligneListe & ".txt"
        Else
            nomHisto = "My Documents\PelleTro\Histo\Histo" & ligneListe & ".txt"
        End If

        Dim fichierHisto As System.IO.StreamReader
        Dim NumChampHis As Integer
        ' The whole file is read at once with the platform's default ANSI encoding, and every
        ' position below is a character index into that text.
        fichierHisto = New System.IO.StreamReader(nomHisto, System.Text.Encoding.Default)
        ligne = fichierHisto.ReadToEnd()
        ligne = Trim(ligne)
        fichierHisto.Close()

        PanelCons.Visible = True
        PanelCons.BringToFront()
        ' The title button shows the category, and clicking it closes the panel again.
        ButtonConsTitre.Text = ligneListe

        'Création des enregistrements

        Dim DebutNumChamp As String

        If Histo >= 200 Then
            DebutNumChamp = ligne
        Else
            ' For history files the first and last characters are dropped before scanning. Fields
            ' are located backwards from each CR, so this changes only which CRs are seen, not
            ' field positions.
            DebutNumChamp = Mid(ligne, 2, Len(ligne) - 2)
        End If

        Dim minute As Integer
        Dim heure As Integer
        Dim totheure As Integer
        Dim totminute As Integer
        Dim totMin As Integer

        ' Each CR (Asc 13) ends one fixed-width record, and the record start c is the CR position
        ' minus the category's record length. In every layout that length equals the observation
        ' offset plus 100, so the 100-character observation field ends right before the CR.
        ' Widening any field means changing both the subtraction and the offsets. A category that
        ' matches no branch just lets the scan continue.
        For NumChampHis = 1 To Len(DebutNumChamp)
            If Asc(Mid(DebutNumChamp, NumChampHis, 1)) = 13 Then
                If ligneListe = "Inter" Then
                    PanelConsNPK.Visible = False
                    PanelConsSem.Visible = False
                    PanelConsQte.Visible = False
                    PanelConsTemps.Visible = True
                    PanelConsTemps.BringToFront()
                    c = NumChampHis - 218
                    ' A record with a different five-character number jumps to suit and the scan
                    ' goes on. The first match fills the panel and jumps to Fin, so later records
                    ' with the same number are never shown.
                    If Val(Mid(DebutNumChamp, c, 5)) <> NoInterListe Then GoTo suit
                    ' All layouts share the same opening fields: number at c, date (10 characters)
                    ' at c+6, parcel (40) at c+23 and intitulé at c+64, which is 40 wide
                    ' everywhere except Recolte.
                    TextConsDate.Text = Trim(Mid(DebutNumChamp, c + 6, 10))
                    TextConsParc.Text = Mid(DebutNumChamp, c + 23, 40)
                    TextConsIntit.Text = Mid(DebutNumChamp, c + 64, 40)
                    TextConsHeuresHa.Text = Mid(DebutNumChamp, c + 105, 2)
                    TextConsHeuresHa.Text = TextConsHeuresHa.Text & " : " & Mid(DebutNumChamp, c + 108, 2)
                    TextConsSup.Text = Mid(DebutNumChamp, c + 111, 6)
                    ' Val only accepts a period as the decimal separator, so comma decimals are
                    ' converted before the text is used in arithmetic.
                    TextConsSup.Text = Replace(TextConsSup.Text, ",", ".")
                    heure = Val(Mid(DebutNumChamp, c + 105, 2))
                    minute = Val(Mid(DebutNumChamp, c + 108, 2))
                    ' Worked example: a time of 01:30 per hectare over a surface of 2.5 gives 90
                    ' minutes, then 225. That is 225 Mod 60 = 45 minutes and (225 - 45) / 60 = 3
                    ' hours, displayed as "03 : 45".
                    totMin = heure * 60 + minute
                    ' totMin is an Integer, so the product is rounded to whole minutes: 90 × 1.25
                    ' = 112.5 is stored as 112.
                    totMin = totMin * Val(TextConsSup.Text)
                    totminute = totMin Mod 60
                    totheure = (totMin - totminute) / 60
                    TextConsHeuresTot.Text = Format(totheure, "00") & " : " & Format(totminute, "00")

                    TextConsObs.Text = Mid(DebutNumChamp, c + 118, 100)

                    GoTo Fin
                ElseIf ligneListe = "Semis" Then
                    ' Semis records are 342 characters long. They hold culture and variety (40
                    ' each), surface (6), seed per hectare (11) and three density fields (11
                    ' each). Unlike the Inter branch, the number is checked before any panel is
                    ' switched.
                    c = NumChampHis - 342
                    If Val(Mid(DebutNumChamp, c, 5)) <> NoInterListe Then GoTo suit
                    PanelConsNPK.Visible = False
                    PanelConsNPK.SendToBack()
                    PanelConsTemps.Visible = False
                    PanelConsTemps.SendToBack()
                    PanelConsQte.Visible = False
                    PanelConsQte.SendToBack()
                    PanelConsSem.Visible = True
                    PanelConsSem.BringToFront()
                    TextConsDate.Text = Trim(Mid(DebutNumChamp, c + 6, 10))
                    TextConsParc.Text = Mid(DebutNumChamp, c + 23, 40)
                    TextConsIntit.Text = Mid(DebutNumChamp, c + 64, 40)
                    TextConsCulture.Text = Mid(DebutNumChamp, c + 105, 40)
                    TextConsVariété.Text = Mid(DebutNumChamp, c + 146, 40)
                    TextConsSup.Text = Mid(DebutNumChamp, c + 187, 6)
                    TextConsSup.Text = Replace(TextConsSup.Text, ",", ".")
                    TextConsSemHa.Text = Mid(DebutNumChamp, c + 194, 11)
                    TextConsSemHa.Text = Replace(TextConsSemHa.Text, ",", ".")
                    ' Format can emit a comma under a French culture, so the derived total is
                    ' converted back to a period like the stored values.
                    TextConsSemTot.Text = Format(Val(TextConsSup.Text) * Val(TextConsSemHa.Text), "0.00")
                    TextConsSemTot.Text = Replace(TextConsSemTot.Text, ",", ".")
                    TextConsDensHa.Text = Mid(DebutNumChamp, c + 206, 11)
                    TextConsDensDm.Text = Mid(DebutNumChamp, c + 218, 11)
                    TextConsDensDl.Text = Mid(DebutNumChamp, c + 230, 11)
                    TextConsObs.Text = Mid(DebutNumChamp, c + 242, 100)
                    GoTo Fin
                ElseIf ligneListe = "Engrais" Then
                    ' Engrais records are 247 characters long: quantity per hectare (11) at c+105,
                    ' total quantity (11) at c+117, then N, P and K (5 each). The surface is not
                    ' stored but derived as total divided by per hectare; for example 500 / 200
                    ' gives "2.50".
                    c = NumChampHis - 247
                    If Val(Mid(DebutNumChamp, c, 5)) <> NoInterListe Then GoTo suit
                    PanelConsSem.Visible = False

                    PanelConsTemps.Visible = False

                    PanelConsNPK.Visible = True
                    PanelConsNPK.BringToFront()
                    PanelConsQte.Visible = True
                    PanelConsQte.BringToFront()
                    TextConsDate.Text = Trim(Mid(DebutNumChamp, c + 6, 10))
                    TextConsParc.Text = Mid(DebutNumChamp, c + 23, 40)
                    TextConsIntit.Text = Mid(DebutNumChamp, c + 64, 40)
                    TextConsQteHa.Text = Mid(DebutNumChamp, c + 105, 11)
                    TextConsQteHa.Text = Replace(TextConsQteHa.Text, ",", ".")
                    TextConsQteTot.Text = Mid(DebutNumChamp, c + 117, 11)
                    TextConsQteTot.Text = Replace(TextConsQteTot.Text, ",", ".")
                    TextConsN.Text = Mid(DebutNumChamp, c + 129, 5)
                    TextConsP.Text = Mid(DebutNumChamp, c + 135, 5)
                    TextConsK.Text = Mid(DebutNumChamp, c + 141, 5)
                    TextConsSup.Text = Format(Val(TextConsQteTot.Text) / Val(TextConsQteHa.Text), "0.00")
                    TextConsSup.Text = Replace(TextConsSup.Text, ",", ".")

                    TextConsObs.Text = Mid(DebutNumChamp, c + 147, 100)
                    GoTo Fin
                ElseIf ligneListe = "Fongicides" Or ligneListe = "Herbicides" Or ligneListe = "Insecticides" Or ligneListe = "Divers" Or ligneListe = "Irrigation" Then
                    c = NumChampHis - 229
                    If Val(Mid(DebutNumChamp, c, 5)) <> NoInterListe Then GoTo suit
                    PanelConsNPK.Visible = False
                    PanelConsSem.Visible = False
                    PanelConsTemps.Visible = False
                    PanelConsQte.Visible = True
                    PanelConsQte.BringToFront()
                    TextConsDate.Text = Trim(Mid(DebutNumChamp, c + 6, 10))
                    TextConsParc.Text = Mid(DebutNumChamp, c + 23, 40)
                    TextConsIntit.Text = Mid(DebutNumChamp, c + 64, 40)
                    TextConsQteHa.Text = Mid(DebutNumChamp, c + 105, 11)
                    TextConsQteHa.Text = Replace(TextConsQteHa.Text, ",", ".")
                    TextConsQteTot.Text = Mid(DebutNumChamp, c + 117, 11)
                    TextConsQteTot.Text = Replace(TextConsQteTot.Text, ",", ".")
                    TextConsSup.Text = Format(Val(TextConsQteTot.Text) / Val(TextConsQteHa.Text), "0.00")
                    TextConsSup.Text = Replace(TextConsSup.Text, ",", ".")
                    TextConsObs.Text = Mid(DebutNumChamp, c + 129, 100)
                    GoTo Fin
                ElseIf ligneListe = "Recolte" Then
                    ' Recolte records are 249 characters long, with the intitulé widened to 60.
                    ' Yield per hectare and surface are stored and the total is derived; for
                    ' example 7.5 × 4 gives "30.00".
                    c = NumChampHis - 249
                    If Val(Mid(DebutNumChamp, c, 5)) <> NoInterListe Then GoTo suit
                    PanelConsNPK.Visible = False
                    PanelConsSem.Visible = False
                    PanelConsTemps.Visible = False
                    PanelConsQte.Visible = True
                    PanelConsQte.BringToFront()
                    TextConsDate.Text = Trim(Mid(DebutNumChamp, c + 6, 10))
                    TextConsParc.Text = Mid(DebutNumChamp, c + 23, 40)
                    TextConsIntit.Text = Mid(DebutNumChamp, c + 64, 60)
                    TextConsQteHa.Text = Mid(DebutNumChamp, c + 125, 11)
                    TextConsQteHa.Text = Replace(TextConsQteHa.Text, ",", ".")
                    TextConsSup.Text = Mid(DebutNumChamp, c + 137, 11)
                    TextConsSup.Text = Replace(TextConsSup.Text, ",", ".")
                    TextConsQteTot.Text = Format(Val(TextConsQteHa.Text) * Val(TextConsSup.Text), "0.00")
                    TextConsQteTot.Text = Replace(TextConsQteTot.Text, ",", ".")
                    TextConsObs.Text = Mid(DebutNumChamp, c + 149, 100)
                    GoTo Fin
                End If
            End If
suit:
        Next
Fin:
        Exit Sub
Erreur:
        ' Resume Fin clears the error state and leaves through Exit Sub, so no message is shown.
        Resume Fin

    End Sub

    ''''''''''''''''''''''''''''''''''''''fermer panel CONS

    Private Sub PanelCons_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Hides the panel and clears the same five fields as the start of the ListHisto handler.
        PanelCons.Visible = False
        TextConsDate.Text = ""
        TextConsParc.Text = ""
        TextConsIntit.Text = ""
        TextConsQteHa.Text = ""
        TextConsQteTot.Text = ""

    End Sub


    '****************************************************
    'Choix de l'historique Général
    '****************************************************

    Private Sub MenuCons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCons.Click

        Affichages()
        ' Histo is reset to 0 between the two Affichages calls. A later ListHisto selection
        ' therefore reads the Histo folder rather than EnCours.
        Histo = 0
        Affichages()
    End Sub
    '****************************************************
    'Choix enregistrement parcellaire
    '****************************************************
    Private Sub MenuParc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuParc.Click

        Affichages()
        MenuConsHistoGen.Checked = False
        MenuConsRecents.Checked = False
        Affichages()
        ' Ilot is cleared only after both Affichages calls have run.
        Ilot = False
    End Sub

    '****************************************************
    'Choix enregistrement d'actes
    '****************************************************
    Private Sub MenuEnr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnr.Click

        Affichages()
        MenuConsHistoGen.Checked = False
        MenuConsRecents.Checked = False
    End Sub

    Private Sub ButtonConsTitre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonConsTitre.Click

        ' Closes the detail panel and the Temps, NPK and Semis sub-panels, and clears the common
        ' fields, so the next selection starts from an empty view.
        PanelCons.Visible = False
        PanelConsTemps.Visible = False
        PanelConsNPK.Visible = False
        PanelConsSem.Visible = False
        TextConsDate.Text = ""
        TextConsParc.Text = ""
        TextConsIntit.Text = ""
        TextConsQteHa.Text = ""
        TextConsQteTot.Text = ""

    End Sub


    Private Sub MenuEnrDivers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnrDivers.Click

        ' Every recording menu follows the same pattern: show an empty ListProduit, then set the
        ' category state that FichiersProp relies on, then call FichiersProp last.
        Affichages()
        PanelListe.Visible = True
        PanelListe.BringToFront()
        ListProduit.Items.Clear()
        ListProduit.Visible = True
        ListProduit.BringToFront()

        ' ProdActe is padded to 12 characters, the length of "Insecticides". NomFichierProp uses
        ' the trimmed name, giving Prop\PropDivers.txt here.
        ProdActe = "Divers      "
        NomFichierProp = "My Documents\PelleTro\Prop\Prop" & Trim(ProdActe) & ".txt"
        ' Histo codes per category are Inter 1, Semis 11, Engrais 21, Fongicides 31, Insecticides
        ' 33, Divers 34 and Irrigation 41. All are below 200, so ListHisto reads the Histo folder
        ' for them.
        Histo = 34

        FichiersProp()
    End Sub
    Private Sub MenuEnrEngrais_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnrEngrais.Click

        Affichages()
        PanelListe.Visible = True
        PanelListe.BringToFront()
        ListProduit.Items.Clear()
        ListProduit.Visible = True
        ListProduit.BringToFront()

        ProdActe = "Engrais     "
        NomFichierProp = "My Documents\PelleTro\Prop\Prop" & Trim(ProdActe) & ".txt"
        ' The Engrais code 21 is also set by the fertilisation plan menu below.
        Histo = 21

        FichiersProp()

    End Sub

    Private Sub MenuEnrFongi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnrFongi.Click

        Affichages()
        PanelListe.Visible = True
        PanelListe.BringToFront()
        ListProduit.Items.Clear()
        ListProduit.Visible = True
        ListProduit.BringToFront()

        ProdActe = "Fongicides  "
        NomFichierProp = "My Documents\PelleTro\Prop\Prop" & Trim(ProdActe) & ".txt"
        Histo = 31

        FichiersProp()
    End Sub

    Private Sub MenuEnrInsect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnrInsect.Click

        Affichages()
        PanelListe.Visible = True
        PanelListe.BringToFront()
        ListProduit.Items.Clear()
        ListProduit.Visible = True
        ListProduit.BringToFront()

        ProdActe = "Insecticides"
        NomFichierProp = "My Documents\PelleTro\Prop\Prop" & Trim(ProdActe) & ".txt"
        Histo = 33

        FichiersProp()

    End Sub

    Private Sub MenuEnrInter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnrInter.Click
        Affichages()
        PanelListe.Visible = True
        PanelListe.BringToFront()
        ListProduit.Items.Clear()
        ListProduit.Visible = True
        ListProduit.BringToFront()

        ProdActe = "Inter       "
        NomFichierProp = "My Documents\PelleTro\Prop\Prop" & Trim(ProdActe) & ".txt"
        ' Inter uses the lowest code and the 218-character time layout when consulted.
        Histo = 1

        FichiersProp()
    End Sub

    Private Sub MenuEnrIrrig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEnrIrrig.Click
        Affichages()

        PanelListe.Visible = True
        PanelListe.BringToFront()

        ListProduit.Items.Clear()

        ListProduit.Visible = True

        ListProduit.BringToFront()

        ProdActe = "Irrigation  "

        NomFichierProp = "My Documents\PelleTro\Prop\Prop" & Trim(ProdActe) & ".txt"

        Histo = 41
        ' FichiersProp is called only after NomFichierProp and Histo are both set, because it
        ' reads them from form state.
        FichiersProp()

    End Sub

    Private Sub MenuEnrSemPlant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnrSemPlant.Click

        Affichages()
        PanelListe.Visible = True
        PanelListe.BringToFront()
        ListProduit.Items.Clear()
        ListProduit.Visible = True
        ListProduit.BringToFront()

        ProdActe = "Semis       "
        NomFichierProp = "My Documents\PelleTro\Prop\Prop" & Trim(ProdActe) & ".txt"
        ' Semis uses code 11 and the 342-character layout when consulted.
        Histo = 11
        FichiersProp()
    End Sub


    '****************************************************
    'Quitter
    '****************************************************
    Private Sub MenuQuitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuQuitter.Click
        ' Closing this form ends the menu session.
        Me.Close()
    End Sub

    '****************************************************
    'Enregistrement semis
    '****************************************************

    Private Sub ButtonEnrSem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEnrSem.Click
        ' Saving is delegated entirely to Enregistrements, which works from the form's current
        ' state.
        Enregistrements()
    End Sub

    Private Sub MenuConsCourParc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuConsCourParc.Click
        Affichages()
        ' The check mark and ConsParc are toggled together, so the flag always mirrors the menu
        ' item.
        If MenuConsCourParc.Checked = True Then
            MenuConsCourParc.Checked = False
            ConsParc = False
        Else
            MenuConsCourParc.Checked = True
            ConsParc = True
        End If
    End Sub

    Private Sub MenuConsCampagne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuConsCampagne.Click

        Affichages()
        ' Same toggle pattern as above, keeping ConsCamp in step with its menu check mark.
        If MenuConsCampagne.Checked = True Then
            MenuConsCampagne.Checked = False
            ConsCamp = False
        Else
            MenuConsCampagne.Checked = True
            ConsCamp = True
        End If


    End Sub

    Private Sub MenuParcCarto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuParcCarto.Click

        Affichages()

        Dim FichierCampEnCours As String
        FichierCampEnCours = "My Documents\PelleTro\EnCours\Campagne.txt"

        ' Append is False, so Campagne.txt is overwritten with the single current campaign line
        ' before Carto.exe starts.
        Using writer As New StreamWriter(FichierCampEnCours, False, Encoding.Default)
            writer.WriteLine(TextCampagne.Text)
            writer.Close()

        End Using
        Cartovue = True
        Dim myStart As New ProcessStartInfo("Program Files\PelleTroInst\Carto.exe", "/args")
        Dim myProcess As Process = Process.Start(myStart)
        ' WaitForExit(1000) returns after at most one second whether or not Carto.exe has exited,
        ' so the form is not blocked while the map runs.
        myProcess.WaitForExit(1000)
    End Sub

    Private Sub MenuParcPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuParcPlan.Click

        Affichages()

        ' Any error while opening the Plan form is ignored.
        On Error Resume Next

        ' AdresseImage is cleared before the Plan form is shown, so it starts without an image
        ' path.
        AdresseImage = ""

        Dim Photos As New Plan
        Photos.Show()

    End Sub


    Private Sub MenuEnrEngraisPlans_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnrEngraisPlans.Click

        Affichages()
        On Error Resume Next

        Dim PlanEnCoursEFA As Integer
        PlanEnCoursEFA = 0
        Dim I_Parc As Integer
        ' Column 9 holds each current parcel's plan number, and zero means no plan. Non-zero
        ' numbers must all agree. For example 0, 3, 3 selects plan 3, while 3, 0, 5 shows the
        ' warning and stops.
        For I_Parc = 0 To (ListCourParc.Items.Count - 1)

            If Val(ListCourParc.Items(I_Parc).SubItems(9).Text) > 0 Then

                If PlanEnCoursEFA > 0 And Val(ListCourParc.Items(I_Parc).SubItems(9).Text) <> PlanEnCoursEFA Then
                    MessageBox.Show("Plusieurs Plans sont enregistrés pour les parcelles sélectionnées" & vbCrLf & "Vous devez modifiez la liste des Parcelles en cours", "Plan de fertilisation", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
                    Exit Sub
                Else
                    PlanEnCoursEFA = Val(ListCourParc.Items(I_Parc).SubItems(9).Text)
                End If
            End If
        Next I_Parc
        ' If every parcel had zero, or the list was empty, there is no plan to open.
        If PlanEnCoursEFA = 0 Then
            MessageBox.Show("Aucun Plan de fertilisation n'a été enregistré pour ces parcelles pour la campagne en cours", "Plan de fertilisation", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The plan's line is recorded as an Engrais application; its N/P/K are already per ha.
        ProdActe = "Engrais     "
        Histo = 21
        ' BaseN, BaseP and BaseK are zeroed before FertilPlan opens, so it starts from a blank
        ' nutrient base.
        BaseN = 0
        BaseP = 0
        BaseK = 0
        Dim oPlan As New FertilPlan
        oPlan.Show()
    End Sub

    '********************Assolements


    '****************************************************
    'Consultation fiche de parcelle façon assolement
    '****************************************************
    Private Sub MenuParcAssol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuParcAssol.Click

        Affichages()

        ListAssol.Items.Clear()
        ListAssol.Visible = True
        ListAssol.BringToFront()

        ' The first column header shows the current campaign.
        ColumnHeader28.Text = "Cultures     " & Campagne
        Dim ligne As String
        Dim DebutLigne As Integer
        Dim f As String
        Dim NumCham As Integer
        f = "My Documents\PelleTro\Prop\AssolRecap.txt"
        Dim ParcelleAssol, CultureAssol, CultureAssolC As String

        Dim fich As System.IO.StreamReader
        ' No error handler is set here, so a read failure is not suppressed as it is in the
        ' history handler.
        fich = New System.IO.StreamReader((f), System.Text.Encoding.Default)
        ligne = fich.ReadToEnd()
        ligne = Trim(ligne)
        fich.Close()
        Dim DebutNumCham As String
        ' Drops the first character and the last two before scanning, then treats each CR as the
        ' end of a record.
        DebutNumCham = Mid(ligne, 2, Len(ligne) - 3)

        Dim LA As ListViewItem
        For NumCham = 1 To Len(DebutNumCham)
            If Asc(Mid(DebutNumCham, NumCham, 1)) = 13 Then
                ' Each record is 94 characters long: parcel (80, trimmed) at the start, then two
                ' 6-character culture codes at +81 and +88. The second code ends right before the
                ' CR.
                DebutLigne = NumCham - 94
                LA = New ListViewItem
                ParcelleAssol = Trim(Mid(DebutNumCham, DebutLigne, 80))
                CultureAssol = Mid(DebutNumCham, DebutLigne + 81, 6)
                CultureAssolC = Mid(DebutNumCham, DebutLigne + 88, 6)
                LA.Text = ParcelleAssol
                LA.SubItems.Add(CultureAssol)
                LA.SubItems.Add(CultureAssolC)
                ListAssol.Items.Add(LA)
            End If
        Next

    End Sub

    Private Sub ListAssol_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListAssol.ColumnClick
        ' Tapping any column header empties and hides the crop list, which serves as its close
        ' action.
        ListAssol.Items.Clear()
        ListAssol.Visible = False
    End Sub

    Private Sub MenuAide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAide.Click

        ' If iexplore.exe or the manual cannot be started, the error is ignored and nothing is
        ' shown.
        On Error Resume Next

        'Ouverture page html
        Dim myStart As New ProcessStartInfo("iexplore.exe", "Program Files\PelleTroInst\Manuel_TELSARA_Mobile.htm")
        Dim myProcess As Process = Process.Start(myStart)


    End Sub
End Class
