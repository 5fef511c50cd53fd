' Loads the form's starting state and handles entry of parcels and application quantities. On
' load, a marker read from Init.txt can trigger a one-time initialisation. The code then reads the
' campaign year and a fixed-width file of current parcels into ListCourParc, summing two surface
' columns into TotSAU and TotSAUE. Selecting rows in ListParc copies parcels into that list and
' keeps both totals and their text boxes up to date. The two quantity boxes, per hectare and
' total, recompute each other on losing focus: as decimals when Histo is 10 or more, as hh:mm
' times below 10. Histo, ProdActe and NomFichierProp are set by the menu handlers before
' FichiersProp or Consultations runs.
Imports System.IO

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

#Region " Initialisations "

    Private Sub Accueil_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Under Resume Next a failing statement, such as opening a missing file, is skipped and
        ' execution goes on with the next one, so later steps run with whatever values the
        ' variables already hold.
        On Error Resume Next
        Dim Strb As String : Dim I As Integer
        Dim NomFichier As String
        Dim NumPar As String : Dim Registre As String
        Dim NomPar As String : Dim SurfCad As String : Dim SurfPAC As String
        Dim Culture As String : Dim Famille As String
        Dim NumPlan As String
        Dim CodeLettre As String
        Dim NumIlot As String : Dim Annee As String
        Dim I1 As Integer
        Dim MyListItem As ListViewItem

        NomFichier = "Program Files\PelleTroInst\Init.txt"

        'L'initialisation de TELSARA Mobile a lieu si le fichier INIT.TXT contient GalreNia

        'On vérifie si c'est la première utilisation du logiciel
        Dim MyReaderInit As StreamReader
        MyReaderInit = New StreamReader(NomFichier, System.Text.Encoding.Default)
        Strb = MyReaderInit.ReadToEnd
        Strb = Trim(Strb)
        MyReaderInit.Close()

        If Strb = "GalreNia" Then
            'Cela signifie que c'est la première fois
            'On transfère Client dans Init.txt
            Strb = "Client"
            ' False overwrites rather than appends, so the marker is replaced and the next start
            ' skips this whole branch.
            Using writer As New StreamWriter(NomFichier, False, System.Text.Encoding.UTF8)
                writer.WriteLine(Strb)
                writer.Close()
            End Using

            ' Initialisation runs only after the marker is overwritten, so a failure inside it
            ' does not make the next start repeat this branch.
            Call Initialisation()
            Strb = "Le logiciel a été initialisé" + vbCr _
            + "Quittez maintenant le programme" + vbCr _
            + "et mettez le Pocket PC en synchronisation" + vbCr _
            + "avec le PC de bureau." + vbCr + vbCr _
            + "Lancez CulturesPAC et choisissez" _
            + "Outils -> Pocket PC -> Transferts depuis Bureau vers Pocket"

            MessageBox.Show(Strb, "Initialisation de TELSARA Mobile", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Close()
        End If

        'Affichage de la page contenant la liste de la cour de parcelles

        LeSIP.Enabled = False
        ' Ilot False is the starting selection mode: a click in ListParc adds one parcel, not a
        ' whole ilot.
        Ilot = False
        ListCourParc.Visible = True
        ListCourParc.BringToFront()

        NomFichier = "My Documents\PelleTro\EnCours\Campagne.txt"
        Dim MyReaderCampagne As New StreamReader(NomFichier, System.Text.Encoding.Default)
        Strb = MyReaderCampagne.ReadToEnd
        Strb = Trim(Strb)
        MyReaderCampagne.Close()

        ' Only the first four characters are kept as the campaign; Val gives 0 if they do not
        ' start with digits.
        CodeLettre = Mid(Strb, 1, 4)

        Campagne = Val(CodeLettre)
        TextCampagne.Text = CodeLettre

        'Lecture des parcelles de la Cour De Parcelles

        NomFichier = "My Documents\PelleTro\EnCours\CourParc.txt"
        Dim MyReaderCourParc As New StreamReader(NomFichier, System.Text.Encoding.Default)
        Strb = MyReaderCourParc.ReadToEnd
        Strb = Trim(Strb)
        MyReaderCourParc.Close()

        CodeLettre = Strb

        ' An empty parcel file skips parsing, so the totals keep their previous values and MenuEnr
        ' is not enabled here.
        If Trim(CodeLettre) <> "" Then

            TotSAU = 0
            TotSAUE = 0 'Initialisation de la Surface Agri Utile

            ' Every carriage return ends one 161-character record, whose first character lies 161
            ' positions back. For example, with CR LF line ends, the first CR at 162 gives I = 1
            ' and the next CR at 325 gives I = 164. A record is read only when a CR follows it.
            For I1 = 1 To Len(CodeLettre)

                If Asc(Mid(CodeLettre, I1, 1)) = 13 Then
                    '13 = retour à la ligne

                    'L'espace entre les lignes est fixe, c'est 161 caractères
                    'On ne teste la ligne seulement si le caractère de séparation vaut 124 ou "|"

                    I = I1 - 161
                    ' The sixth character of a record must be the "|" separator; the first record
                    ' without it stops the scan, and no later record is read.
                    If Mid(CodeLettre, I + 5, 1) <> "|" Then
                        Exit For
                    End If

                    MyListItem = New ListViewItem

                    ' Field offsets from I: number 0–4, register 6–8, ilot 10–12, name 14–53, two
                    ' surfaces of 6 at 55 and 62, year 69–72, two 40-character texts at 74 and
                    ' 115, plan 156–160.
                    NumPar = Trim(Mid(CodeLettre, I, 5))
                    Registre = Mid(CodeLettre, I + 6, 3)
                    NumIlot = Mid(CodeLettre, I + 10, 3)
                    NomPar = Mid(CodeLettre, I + 14, 40)
                    SurfCad = Mid(CodeLettre, I + 55, 6)
                    SurfPAC = Mid(CodeLettre, I + 62, 6)
                    Annee = Mid(CodeLettre, I + 69, 4)
                    Culture = Mid(CodeLettre, I + 74, 40)
                    Famille = Mid(CodeLettre, I + 115, 40)
                    NumPlan = Mid(CodeLettre, I + 156, 5)

                    ' A line whose number reads as 0, blank or not numeric, is skipped, but the
                    ' scan goes on with the next record.
                    If Val(NumPar) <> 0 Then
                        MyListItem.Text = NumPar
                        MyListItem.SubItems.Add(Registre)
                        MyListItem.SubItems.Add(NumIlot)
                        MyListItem.SubItems.Add(Trim(NomPar))

                        ' Val reads only "." as a decimal point and stops at a comma. The comma is
                        ' swapped so "12,50" counts as 12.5 rather than 12, and "0,50" as 0.5.
                        If InStr(SurfCad, ",") > 0 Then
                            SurfCad = Replace(SurfCad, ",", ".")
                        End If
                        ' The list shows the dotted form, so later Val reads of this column in
                        ' other handlers get the full decimal value.
                        MyListItem.SubItems.Add(Trim(SurfCad))

                        TotSAU = TotSAU + Val(SurfCad)
                        If InStr(SurfPAC, ",") > 0 Then
                            SurfPAC = Replace(SurfPAC, ",", ".")
                        End If
                        MyListItem.SubItems.Add(Trim(SurfPAC))

                        TotSAUE = TotSAUE + Val(SurfPAC)

                        MyListItem.SubItems.Add(Annee)
                        MyListItem.SubItems.Add(Trim(Culture))
                        MyListItem.SubItems.Add(Trim(Famille))
                        MyListItem.SubItems.Add(Trim(NumPlan))
                        ListCourParc.Items.Add(MyListItem)
                    End If
                End If
            Next

            ' Format writes the culture's decimal separator, so "12,50" becomes "12.50". The
            ' quantity handlers read these boxes back with Val, which only understands the dot.
            TextTotSAU.Text = Format(TotSAU, "###0.00")
            TextTotSAU.Text = Replace(TextTotSAU.Text, ",", ".")

            TextTotSAUE.Text = Format(TotSAUE, "###0.00")
            TextTotSAUE.Text = Replace(TextTotSAUE.Text, ",", ".")

            ' Saving is only enabled when the loaded parcels have a positive first surface total.
            If TotSAU > 0 Then
                MenuEnr.Enabled = True
            End If

        End If

        ' AppelPlan runs last, after the list and totals are in place, and also when the parcel
        ' file was empty.
        AppelPlan()
        Exit Sub
        Resume Fin

Fin:
    End Sub

#End Region

#Region "Menu Parcelles Tout"

    Private Sub MenuParcTout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuParcTout.Click
        ' Resetting Ilot before reloading puts the list back into single-parcel selection.
        Ilot = False
        Call RechargeParcelles()
    End Sub

#End Region

#Region "Menu Herbicides"

    Private Sub MenuEnrHerb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEnrHerb.Click

        Call Affichages()

        PanelListe.Visible = True
        PanelListe.BringToFront()
        ListProduit.Items.Clear()
        ListProduit.Visible = True
        ListProduit.BringToFront()

        ' The trailing spaces are trimmed for the file name, which gives "My
        ' Documents\PelleTro\Prop\PropHerbicides.txt".
        ProdActe = "Herbicides  "
        NomFichierProp = "My Documents\PelleTro\Prop\Prop" + Trim(ProdActe) + ".txt"
        ' Histo 32 is 10 or more, so both quantity boxes work in decimal mode for this entry.
        Histo = 32

        Call FichiersProp()

    End Sub

    Private Sub MenuConsHerb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsHerb.Click
        Call Affichages()
        ' The history code depends on the recent-only check: 232 when checked, 132 otherwise.
        ' Consult is set before Consultations reads it.
        If MenuConsRecents.Checked = True Then
            Histo = 232
        Else
            Histo = 132
        End If
        Consult = "Herbicides"
        Call Consultations()
    End Sub

#End Region

#Region "ListParc ColumnClicked"

    Private Sub ListParc_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListParc.ColumnClick

        Call Affichages()
        ' Column 2 switches to adding every parcel of the clicked ilot, column 3 back to single
        ' parcels, and column 4 hides the list. Other columns only run Affichages.
        If e.Column = 2 Then
            'Clic sur n° d'îlot
            Ilot = True
        ElseIf e.Column = 3 Then
            'Clic sur nom du producteur
            Ilot = False
        ElseIf e.Column = 4 Then
            'Clic sur entête de surface
            ListParc.Visible = False
        End If

    End Sub

#End Region

#Region "ListParc SelectedIndexChanged"

    Private Sub ListParc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListParc.SelectedIndexChanged

        ' The event also fires when the selection is cleared; SelectedIndices(0) then raises an
        ' error, which jumps to Erreur and leaves through Fin without adding anything.
        On Error GoTo Erreur

        Dim N1 As Integer : Dim N2 As Integer
        Dim I As Integer
        Dim NumPar As String
        Dim MyListItemLP As ListViewItem

        I = ListParc.SelectedIndices(0)

        If Ilot = True Then

            'Choix de la liste par ilot

            NumPar = ListParc.Items(I).SubItems(2).Text

            'Boucle d'affectation dans la ligne de cours de parcelles

            For N1 = 0 To ListParc.Items.Count - 1
                ' Every row sharing the clicked row's ilot number is added, the clicked row
                ' included.
                If ListParc.Items(N1).SubItems(2).Text = NumPar Then 'et bien sûr, on doit récupérer N1, c'est le numéro de la parcelle sélectionnée

                    'Boucle de vérification que la parcelle n'est pas déjà présente
                    For N2 = 0 To ListCourParc.Items.Count - 1
                        If ListCourParc.Items(N2).SubItems(0).Text = ListParc.Items(N1).SubItems(0).Text Then
                            MessageBox.Show("Parcelle déjà en liste", "Parcelles en cours", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            ' A duplicate only skips that parcel, with one message for each; the
                            ' other parcels of the ilot are still added.
                            GoTo Suivante
                        End If
                    Next N2

                    MyListItemLP = New ListViewItem

                    'Affectation du n° dans la ligne Cour de Parcelles

                    MyListItemLP.Text = ListParc.Items(N1).SubItems(0).Text

                    ' Columns 1 to 9 are copied, so each ListParc row needs at least ten columns.
                    ' Columns 4 and 5 feed TotSAU and TotSAUE; for example, a "2.50" in column 4
                    ' raises TotSAU from 10 to 12.5.
                    For N2 = 1 To 9

                        'Création des SubItems

                        MyListItemLP.SubItems.Add(ListParc.Items(N1).SubItems(N2).Text)
                        If N2 = 4 Then
                            TotSAU = TotSAU + Val(ListParc.Items(N1).SubItems(N2).Text)
                        End If
                        If N2 = 5 Then
                            TotSAUE = TotSAUE + Val(ListParc.Items(N1).SubItems(N2).Text)
                        End If
                    Next N2

                    ListCourParc.Items.Add(MyListItemLP)

                    ' The boxes are refreshed after each parcel added, using the same
                    ' dot-for-comma conversion as on load.
                    TextTotSAU.Text = Format(TotSAU, "###0.00")
                    TextTotSAU.Text = Replace(TextTotSAU.Text, ",", ".")

                    TextTotSAUE.Text = Format(TotSAUE, "###0.00")
                    TextTotSAUE.Text = Replace(TextTotSAUE.Text, ",", ".")

                    MenuEnr.Enabled = True

                End If
Suivante:
            Next N1

        Else

            'Boucle de vérification que la parcelle n'est pas déjà présente

            For N2 = 0 To ListCourParc.Items.Count - 1
                ' In single mode a duplicate shows the message and leaves the list and totals
                ' unchanged.
                If ListCourParc.Items(N2).SubItems(0).Text = ListParc.Items(I).SubItems(0).Text Then
                    MessageBox.Show("Parcelle déjà en liste", "Parcelles en cours", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            Next N2

            MyListItemLP = New ListViewItem

            'Affectation du n° dans la ligne Cour de Parcelles

            MyListItemLP.Text = ListParc.Items(I).SubItems(0).Text

            ' Same copy as the ilot branch: columns 4 and 5 are read with Val, which needs a dot
            ' decimal separator.
            For N2 = 1 To 9

                'Création des SubItems

                MyListItemLP.SubItems.Add(ListParc.Items(I).SubItems(N2).Text)

                If N2 = 4 Then
                    TotSAU = TotSAU + Val(ListParc.Items(I).SubItems(N2).Text)
                End If

                If N2 = 5 Then
                    TotSAUE = TotSAUE + Val(ListParc.Items(I).SubItems(N2).Text)
                End If

            Next N2

            ListCourParc.Items.Add(MyListItemLP)

            TextTotSAU.Text = Format(TotSAU, "###0.00")
            TextTotSAU.Text = Replace(TextTotSAU.Text, ",", ".")

            TextTotSAUE.Text = Format(TotSAUE, "###0.00")
            TextTotSAUE.Text = Replace(TextTotSAUE.Text, ",", ".")

            MenuEnr.Enabled = True

        End If
Fin:
        Exit Sub
Erreur:
        Resume Fin
    End Sub

#End Region

#Region " ButtonAnPrec Click "

    Private Sub ButtonAnPrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnPrec.Click
        ' The "0000" format pads to four digits, so a campaign of 5 shows as "0005".
        Campagne = Campagne - 1
        TextCampagne.Text = Format(Campagne, "0000")
    End Sub

#End Region

#Region " ButtonAnSuiv Click "

    Private Sub ButtonAnSuiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnSuiv.Click
        Campagne = Campagne + 1
        TextCampagne.Text = Format(Campagne, "0000")
    End Sub

#End Region


#Region " Entrée de la quantité d'apport à l'Ha "

    Private Sub TextEnrQteHa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEnrQteHa.GotFocus
        TextEnrQteHa.ForeColor = Color.White
        TextEnrQteHa.BackColor = Color.DarkBlue
    End Sub

    Private Sub TextEnrQteHa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextEnrQteHa.KeyDown
        ' OemPeriod's key code lies above the digit range, so without this exemption a period
        ' would empty the box in decimal mode.
        If e.KeyCode = Keys.OemPeriod And Histo > 10 Then
            Exit Sub
        End If
        Dim NumMax As Integer
        ' Top-row digit keys have key codes equal to the character codes of '0' to '9'. ':' is one
        ' code past '9', so time mode accepts one more key code.
        If Histo < 10 Then
            NumMax = Asc(":")
        Else
            NumMax = Asc("9")
        End If
        ' Any key outside the range, backspace or a letter for example, empties the whole box
        ' rather than being ignored.
        If e.KeyCode < Asc("0") Or e.KeyCode > NumMax Then
            TextEnrQteHa.Text = ""
        End If
    End Sub

    Private Sub TextEnrQteHa_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEnrQteHa.KeyPress
        ' A "." is accepted only after at least one character, and in time mode a ":" too, as in
        ' the total box. Every other non-digit is swallowed.
        If Len(TextEnrQteHa.Text) >= 1 And e.KeyChar = "." Then
            Exit Sub
        End If
        If Histo < 10 And Len(TextEnrQteHa.Text) >= 1 And e.KeyChar = ":" Then
            Exit Sub
        End If
        If Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextEnrQteHa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEnrQteHa.LostFocus

        Dim MonDec As Decimal : Dim Diviseur As Integer
        Dim Heu As Integer : Dim Min As Integer : Dim Tot As Integer : Dim TotHa As Integer

        ' Decimal mode normalises the entry to two decimals with a dot, so the Val reads below see
        ' the whole value.
        If Histo >= 10 Then
            TextEnrQteHa.Text = Replace(TextEnrQteHa.Text, ",", ".")
            MonDec = Val(TextEnrQteHa.Text)
            TextEnrQteHa.Text = Format(MonDec, "0.00")
            TextEnrQteHa.Text = Replace(TextEnrQteHa.Text, ",", ".")
            If Val(TextEnrQteHa.Text) > 0 Then
                ' Total is per hectare times TotSAU, for example 1.5 × 12.50 = 18.75.
                TextEnrQteTot.Text = Format(Val(TextEnrQteHa.Text) * Val(TextTotSAU.Text), "####0.00")
                TextEnrQteTot.Text = Replace(TextEnrQteTot.Text, ",", ".")
                'Mise à l'échelle de l'Unité si c'est un NPK Annuel
                If PanelEnrNPK.Visible = True Then
                    ' Products whose label starts with one of these animal or organic names use a
                    ' divisor of 1 and the second surface total; all others divide by 100 and use
                    ' TotSAU.
                    If Mid(ButtonAnnulEnrProd.Text, 1, 6) = "Bovins" Or Mid(ButtonAnnulEnrProd.Text, 1, 14) = "Ovins, Caprins" _
                    Or Mid(ButtonAnnulEnrProd.Text, 1, 6) = "Equins" Or Mid(ButtonAnnulEnrProd.Text, 1, 7) = "Porcins" _
                    Or Mid(ButtonAnnulEnrProd.Text, 1, 9) = "Volailles" Or Mid(ButtonAnnulEnrProd.Text, 1, 14) = "Autres animaux" _
                    Or Mid(ButtonAnnulEnrProd.Text, 1, 29) = "Autres amendements organiques" Then
                        Diviseur = 1
                    Else
                        Diviseur = 100
                    End If
                    ' The total is recomputed with the chosen surface, replacing the one just
                    ' written above.
                    Dim SAT As Decimal
                    If Diviseur = 1 Then
                        SAT = Val(TextTotSAUE.Text)
                    Else
                        SAT = Val(TextTotSAU.Text)
                    End If
                    TextEnrQteTot.Text = Format(Val(TextEnrQteHa.Text) * SAT, "####0.00")
                    TextEnrQteTot.Text = Replace(TextEnrQteTot.Text, ",", ".")
                    If BaseN > 0 Then
                        ' Fix truncates the nutrient amount, for example BaseN 27 × 150 / 100 =
                        ' 40.5 gives 40. A base of 0 leaves that box unchanged.
                        TextEnrN.Text = Fix(BaseN * Val(TextEnrQteHa.Text) / Diviseur)
                    End If
                    If BaseP > 0 Then
                        TextEnrP.Text = Fix(BaseP * Val(TextEnrQteHa.Text) / Diviseur)
                    End If
                    If BaseK > 0 Then
                        TextEnrK.Text = Fix(BaseK * Val(TextEnrQteHa.Text) / Diviseur)
                    End If
                End If
            End If
            If Val(TextEnrQteTot.Text) > 0 Then
                TextEnrQteTot.Text = Replace(TextEnrQteTot.Text, ",", ".")
            End If
        Else
            ' Val stops at the colon, so "01:30" gives 1 hour, and Mid from position 4 takes "30"
            ' minutes: 90 in all. The parse expects two-digit hours.
            TotHa = Val(TextEnrQteHa.Text)
            Min = Val(Mid(TextEnrQteHa.Text, 4, 2))
            TotHa = TotHa * 60 + Min
            ' Time mode multiplies by TextEnrHa, not by TotSAU.
            Tot = (TotHa * Val(TextEnrHa.Text))
            ' For example, 90 min/ha × 3 ha = 270 min, shown as "04:30". Assigning the Double
            ' product to an Integer rounds it to whole minutes.
            Min = Tot Mod 60
            Heu = (Tot - Min) / 60
            TextEnrQteTot.Text = Format(Heu, "00") + ":" + Format(Min, "00")
        End If
        ' Restores the colours set by GotFocus.
        TextEnrQteHa.ForeColor = Color.Black
        TextEnrQteHa.BackColor = Color.White
    End Sub

#End Region

#Region " Entrée de la quantité d'apport Totale "

    Private Sub TextEnrQteTot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEnrQteTot.GotFocus
        TextEnrQteTot.ForeColor = Color.White
        TextEnrQteTot.BackColor = Color.DarkBlue
    End Sub

    Private Sub TextEnrQteTot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextEnrQteTot.KeyDown
        If e.KeyCode = Keys.OemPeriod And Histo > 10 Then
            Exit Sub
        End If
        Dim NumMax As Integer
        If Histo < 10 Then
            NumMax = Asc(":")
        Else
            NumMax = Asc("9")
        End If
        If e.KeyCode < Asc("0") Or e.KeyCode > NumMax Then
            TextEnrQteTot.Text = ""
        End If
    End Sub

    Private Sub TextEnrQteTot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEnrQteTot.KeyPress
        ' Unlike the per-hectare box, a "." is accepted here only in decimal mode.
        If Histo >= 10 And Len(TextEnrQteTot.Text) >= 1 And e.KeyChar = "." Then
            Exit Sub
        End If
        If Histo < 10 And Len(TextEnrQteTot.Text) >= 1 And e.KeyChar = ":" Then
            Exit Sub
        End If
        If Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextEnrQteTot_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEnrQteTot.LostFocus

        Dim MonDec As Decimal
        Dim Diviseur As Integer
        Dim Heu As Integer : Dim Min As Integer : Dim Tot As Integer : Dim TotHa As Integer

        ' Mirror of the per-hectare handler: the total is normalised, then divided back to a
        ' quantity per hectare.
        If Histo >= 10 Then
            TextEnrQteTot.Text = Replace(TextEnrQteTot.Text, ",", ".")
            MonDec = Val(TextEnrQteTot.Text)
            TextEnrQteTot.Text = Format(MonDec, "0.00")
            TextEnrQteTot.Text = Replace(TextEnrQteTot.Text, ",", ".")
            If Val(TextEnrQteTot.Text) > 0 Then
                ' For example, 18.75 / 12.50 gives 1.50 per hectare.
                TextEnrQteHa.Text = Format(Val(TextEnrQteTot.Text) / Val(TextTotSAU.Text), "####0.00")
                TextEnrQteHa.Text = Replace(TextEnrQteHa.Text, ",", ".")
                'Mise à l'échelle de l'Unité si c'est un NPK Annuel
                If PanelEnrNPK.Visible = True Then
                    If Mid(ButtonAnnulEnrProd.Text, 1, 6) = "Bovins" Or Mid(ButtonAnnulEnrProd.Text, 1, 14) = "Ovins, Caprins" _
                    Or Mid(ButtonAnnulEnrProd.Text, 1, 6) = "Equins" Or Mid(ButtonAnnulEnrProd.Text, 1, 7) = "Porcins" _
                    Or Mid(ButtonAnnulEnrProd.Text, 1, 9) = "Volailles" Or Mid(ButtonAnnulEnrProd.Text, 1, 14) = "Autres animaux" _
                    Or Mid(ButtonAnnulEnrProd.Text, 1, 29) = "Autres amendements organiques" Then
                        Diviseur = 1
                    Else
                        Diviseur = 100
                    End If
                    Dim SAT As Decimal
                    If Diviseur = 1 Then
                        SAT = Val(TextTotSAUE.Text)
                    Else
                        SAT = Val(TextTotSAU.Text)
                    End If
                    ' The per-hectare value is recomputed with the chosen surface, and the
                    ' nutrient amounts below are derived from it.
                    TextEnrQteHa.Text = Format(Val(TextEnrQteTot.Text) / SAT, "####0.00")
                    TextEnrQteHa.Text = Replace(TextEnrQteHa.Text, ",", ".")
                    If BaseN > 0 Then
                        TextEnrN.Text = Fix(BaseN * Val(TextEnrQteHa.Text) / Diviseur)
                    End If
                    If BaseP > 0 Then
                        TextEnrP.Text = Fix(BaseP * Val(TextEnrQteHa.Text) / Diviseur)
                    End If
                    If BaseK > 0 Then
                        TextEnrK.Text = Fix(BaseK * Val(TextEnrQteHa.Text) / Diviseur)
                    End If
                End If
            End If
        Else
            ' Same hh:mm parse as the per-hectare box.
            TotHa = Val(TextEnrQteTot.Text)
            Min = Val(Mid(TextEnrQteTot.Text, 4, 2))
            TotHa = TotHa * 60 + Min
            ' Total minutes are divided by the hectares and rounded to whole minutes, for example
            ' 270 / 3 = 90, shown as "01:30". No hectares leave the time per hectare as it was.
            If Val(TextEnrHa.Text) > 0 Then
                Tot = (TotHa / Val(TextEnrHa.Text))
                Min = Tot Mod 60
                Heu = (Tot - Min) / 60
                TextEnrQteHa.Text = Format(Heu, "00") + ":" + Format(Min, "00")
            End If
        End If
        TextEnrQteTot.ForeColor = Color.Black
        TextEnrQteTot.BackColor = Color.White
    End Sub

#End Region

#Region " Boutons ButtonAnnulEnrProd et ButtonEnr Click "

    Private Sub ButtonAnnulEnrProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulEnrProd.Click
        ' Closes the entry panel and reloads the product list from the file set by the last menu
        ' choice.
        PanelEnr.Visible = False
        LeSIP.Enabled = False
        Call FichiersProp()
    End Sub

    'Bouton Enregistrer

    Private Sub ButtonEnr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnr.Click
        ' Saving is done entirely by Enregistrements.
        Enregistrements()
    End Sub

#End Region

End Class
