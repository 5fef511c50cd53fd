' Handles the form's fixed-width text files: it shows the product list, appends one entry to an
' activity file and to Journal.txt, lists history lines, and saves the current plot list. Histo is
' the state that drives most of it. It chooses the record layout and visible columns in
' FichiersProp, which fields Enregistrements writes, and which file Consultations reads.
' ListCourParc supplies the plots that Enregistrements writes one line each for, that
' Consultations filters on, and that Accueil_Deactivate saves. Enregistrements gives each plot the
' same number in the activity file and in the journal, and Consultations reads the journal back at
' fixed offsets.
Imports System
Imports System.IO
Imports System.Text
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ListProduit from NomFichierProp. Records are found by their closing CR, and each field
    ''' sits at a fixed distance before it, so no splitting on separators is needed.
    ''' </summary>
    Private Function FichiersProp()

        ' gère l'affichage de la Liste des produits

        On Error Resume Next
        Dim StrTransit As String
        Dim StrTransit1 As String
        Dim i As Integer
        Dim Debut As Integer

        ListProduit.Items.Clear()
        PanelListe.Visible = True
        ListProduit.Visible = True
        PanelListe.BringToFront()

        ' Default layout shows only ColumnHeader48; the 10–19 branch below reverses this and the
        ' 20–29 branch opens the three quantity columns.
        ColumnHeader41.Width = 0
        ColumnHeader42.Width = 0
        ColumnHeader45.Width = 0
        ColumnHeader46.Width = 0
        ColumnHeader47.Width = 0
        ColumnHeader48.Width = 400

        ' If the file cannot be read, Resume Next leaves StrTransit empty, Mid with length -2
        ' fails, StrTransit1 stays empty and the loop never runs, so the panel shows an empty
        ' list.
        Dim sr As StreamReader = New StreamReader(NomFichierProp, System.Text.Encoding.Default)
        StrTransit = sr.ReadToEnd()
        StrTransit = Trim(StrTransit)
        sr.Close()
        ' Drops the first and last character of the trimmed text, so every offset below counts
        ' from the original second character.
        StrTransit1 = Mid(StrTransit, 2, Len(StrTransit) - 2)

        Dim tTransit, tTransit1, tTransit2, tTransit3, tTransit4 As String
        Dim tTransit5, tTransit6, tTransit7, tTransit8 As String

        Dim item As ListViewItem
        For i = 1 To Len(StrTransit1)

            If Asc(Mid(StrTransit1, i, 1)) = 13 Then

                If Histo >= 1 And Histo < 10 Then
                    ' Each field ends just before the CR: for a CR at position 92, Debut is 1, the
                    ' code is characters 1–3, the 40-character text 5–44, the 5-character value
                    ' 46–50 and the last text 52–91, with one separator between fields.
                    Debut = i - 91
                    tTransit = Mid(StrTransit1, Debut, 3)
                    tTransit1 = ""
                    tTransit2 = ""
                    tTransit3 = Trim(Mid(StrTransit1, Debut + 4, 40))
                    tTransit4 = Trim(Mid(StrTransit1, Debut + 45, 5))
                    tTransit5 = ""
                    tTransit6 = ""
                    tTransit7 = ""
                    tTransit8 = Trim(Mid(StrTransit1, Debut + 51, 40))

                ElseIf Histo >= 10 And Histo < 20 Then
                    ' These widths and titles are reapplied on every record; the effect is the
                    ' same as setting them once.
                    ColumnHeader41.Width = 360
                    ColumnHeader42.Width = 360
                    ColumnHeader45.Width = 120
                    ColumnHeader46.Width = 120
                    ColumnHeader47.Width = 120
                    ColumnHeader48.Width = 0
                    ColumnHeader45.Text = "Dens/Ha"
                    ColumnHeader46.Text = "Dens/m2"
                    ColumnHeader47.Text = "Dens/ml"

                    ' 174 is the record length in this layout: the last 11-character field starts
                    ' at Debut+163 and ends at i-1.
                    Debut = i - 174

                    tTransit = Mid(StrTransit1, Debut, 3)
                    tTransit1 = Trim(Mid(StrTransit1, Debut + 4, 40))
                    tTransit2 = Trim(Mid(StrTransit1, Debut + 45, 40))
                    tTransit3 = Trim(Mid(StrTransit1, Debut + 86, 40))
                    tTransit4 = Trim(Mid(StrTransit1, Debut + 127, 11))
                    tTransit5 = Trim(Mid(StrTransit1, Debut + 139, 11))
                    tTransit6 = Trim(Mid(StrTransit1, Debut + 151, 11))
                    tTransit7 = Trim(Mid(StrTransit1, Debut + 163, 11))
                    tTransit8 = ""

                ElseIf Histo >= 20 And Histo < 30 Then
                    ColumnHeader45.Width = 120
                    ColumnHeader46.Width = 120
                    ColumnHeader47.Width = 120
                    ColumnHeader48.Width = 0
                    ColumnHeader45.Text = "N"
                    ColumnHeader46.Text = "P2O5"
                    ColumnHeader47.Text = "K2O"

                    ' 103 characters: code, 40-character name, three 5-character values for the N,
                    ' P2O5 and K2O columns, then a 40-character text ending at i-1.
                    Debut = i - 103

                    tTransit = Mid(StrTransit1, Debut, 3)
                    tTransit1 = ""
                    tTransit2 = ""
                    tTransit3 = Trim(Mid(StrTransit1, Debut + 4, 40))
                    tTransit4 = ""
                    tTransit5 = Trim(Mid(StrTransit1, Debut + 45, 5))
                    tTransit6 = Trim(Mid(StrTransit1, Debut + 51, 5))
                    tTransit7 = Trim(Mid(StrTransit1, Debut + 57, 5))
                    tTransit8 = Trim(Mid(StrTransit1, Debut + 63, 40))

                ElseIf Histo >= 30 And Histo < 50 Then
                    ' 97 characters: the quantity field here is 11 wide, which moves the closing
                    ' 40-character text to Debut+57.
                    Debut = i - 97
                    tTransit = Mid(StrTransit1, Debut, 3)
                    tTransit1 = ""
                    tTransit2 = ""
                    tTransit3 = Trim(Mid(StrTransit1, Debut + 4, 40))
                    tTransit4 = Trim(Mid(StrTransit1, Debut + 45, 11))
                    tTransit5 = ""
                    tTransit6 = ""
                    tTransit7 = ""
                    tTransit8 = Trim(Mid(StrTransit1, Debut + 57, 40))

                End If

                ' Only lines whose first three characters read as a positive number become rows,
                ' which skips header or blank lines.
                If Val(tTransit) > 0 Then

                    ' Fields that a layout does not use are added as empty subitems, so every row
                    ' has the same nine columns.
                    item = New ListViewItem

                    item.Text = tTransit
                    item.SubItems.Add(tTransit1)
                    item.SubItems.Add(tTransit2)
                    item.SubItems.Add(tTransit3)
                    item.SubItems.Add(tTransit4)
                    item.SubItems.Add(tTransit5)
                    item.SubItems.Add(tTransit6)
                    item.SubItems.Add(tTransit7)
                    item.SubItems.Add(tTransit8)

                    ListProduit.Items.Add(item)
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Appends one record per row of ListCourParc to the activity file named by ProdActe, then one
    ''' matching entry per row to Journal.txt. Errors are skipped statement by statement, but a
    ''' write that fails shows its message and leaves the form as it was.
    ''' </summary>
    Private Function Enregistrements()
        On Error Resume Next
        Dim i As Integer
        Dim StrTransit As String
        Dim StrTransit1 As String

        Dim Chemin As String
        Dim DateTrans As String
        Dim Obtours As Integer
        Dim Xtours As Integer

        'Date du jour ?
        DateTimePicker.Format = DateTimePickerFormat.Custom
        DateTimePicker.CustomFormat = "dd/MM/yyyy"
        Dim ProdEnrg As String
        Dim ProdBouton As String

        StrTransit = ""
        StrTransit1 = ""
        Chemin = ""
        Dim Parcelle As String
        Dim Produit As String
        Dim DoseHa As String
        Dim QteHa As String
        Dim QteTotale As String

        Dim NbEnrBis As Integer = 1
        Dim TabTotale As String = ""

        Obtours = 0
        Xtours = 1
        TabTotale = ""
        NbEnrBis = 1

        'Vérif de Qte à l'hectare
        If Histo >= 10 And Val(TextEnrQteHa.Text) = 0 Then
            MessageBox.Show("Vérifiez la quantité Hectare", "Enregistrement d'un apport", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Function
        End If

        ' The button text is padded to 40 for the 10–19 record; the other layouts use NomProduit,
        ' padded the same way.
        ProdBouton = ButtonAnnulEnrProd.Text
        While Len(ProdBouton) < 40
            ProdBouton = ProdBouton & " "
        End While

        'Récupération du nombre de lignes du fichiers pour Obtours
        Chemin = "My Documents\PelleTro\EnCours\" & Trim(ProdActe) & ".txt"
        Dim sr As StreamReader = New StreamReader(Chemin, System.Text.Encoding.Default)
        StrTransit = sr.ReadToEnd()
        StrTransit = Trim(StrTransit)
        sr.Close()
        StrTransit1 = Mid(StrTransit, 2, Len(StrTransit) - 2)

        For i = 1 To Len(StrTransit1)

            If Asc(Mid(StrTransit1, i, 1)) = 13 Then
                Xtours = Xtours + 1
            End If
        Next

        ' Xtours starts at 1 and the loop adds one per CR, so after the subtraction it equals the
        ' CR count; with 3 CRs the first new record is numbered 00004. Obtours keeps that same
        ' start for the journal pass.
        Xtours = Xtours - 1
        Obtours = Xtours


        ' Padding only lengthens: a value longer than its width is written in full, shifting every
        ' later field.
        Produit = TextEnrNoProd.Text
        While Len(Produit) < 5
            Produit = Produit & " "
        End While
        DateTrans = DateTimePicker.Text
        Dim NomProduit As String
        NomProduit = ButtonAnnulEnrProd.Text
        While Len(NomProduit) < 40
            NomProduit = NomProduit & " "
        End While
        Dim Obser As String
        Obser = TextEnrObs.Text
        While Len(Obser) < 100
            Obser = Obser & " "
        End While

        Dim RepetNo As String

        ' A file not yet written fails to read above and counts none; a failed write below stops
        ' the entry with the form as it was.
        Err.Clear()
        ' One record per plot row; Xtours keeps increasing, so rows get consecutive five-digit
        ' numbers.
        For i = 0 To ListCourParc.Items.Count - 1
            Xtours = Xtours + 1
            RepetNo = Format(Xtours, "00000")

            Parcelle = ListCourParc.Items(i).SubItems(0).Text

            ProdEnrg = ListCourParc.Items(i).SubItems(3).Text
            While Len(ProdEnrg) < 40
                ProdEnrg = ProdEnrg & " "
            End While

            'Formattage Dose à l'Hectare : 4.67 Gphyto
            If ListCourParc.Items.Count > 1 Then
                DoseHa = ListCourParc.Items(i).SubItems(4).Text
            Else
                DoseHa = TextEnrHa.Text
            End If

            ' Val reads only a period as the decimal sign, so "4,67" would give 4 while "4.67"
            ' gives 4.67; the dose is then padded to 6.
            DoseHa = Replace(DoseHa, ",", ".")

            While Len(DoseHa) < 6
                DoseHa = DoseHa & " "
            End While

            If Histo >= 10 Then
                'Formattage Qte Hectare : 1.23 HA
                QteHa = Format(Val(TextEnrQteHa.Text), "0.00")
                QteHa = Replace(QteHa, ",", ".")

                While Len(QteHa) < 11
                    QteHa = QteHa & " "
                End While

                'Formattage Qte Totale : 4.67 Gphyto
                QteTotale = Format(Val(QteHa) * Val(DoseHa), "0.00")
                QteTotale = Replace(QteTotale, ",", ".")

                While Len(QteTotale) < 11
                    QteTotale = QteTotale & " "
                End While

            Else
                QteTotale = Trim(TextEnrQteTot.Text)

            End If

            'Formattage Observations
            While Len(TextEnrObs.Text) < 100
                TextEnrObs.Text = TextEnrObs.Text & " "
            End While

            If Histo < 10 Then
                Dim Qte, Originalsep, centiemesHa As Integer
                Dim tObjet() As Char = {":"}
                ' IndexOf is zero-based and Mid one-based, so +2 lands just after the colon.
                ' "12:30" gives Qte 12, because Val stops at the colon, and centiemesHa 30; "2",
                ' with no colon, gives 2 hours and no minutes.
                Originalsep = TextEnrQteHa.Text.IndexOf(New String(tObjet))
                Qte = Val(TextEnrQteHa.Text) 'depart
                If Originalsep >= 0 Then centiemesHa = Val(Mid(TextEnrQteHa.Text, Originalsep + 2, 2))


                ' Hours and minutes are each written as two digits, for example "12" and "30",
                ' between the product name and the dose.
                StrTransit1 = RepetNo & "|" & DateTrans & "|" & Parcelle & "|" & ProdEnrg & "|" & _
                    NomProduit & "|" & Format(Qte, "00") & "|" & Format(centiemesHa, "00") & "|" & DoseHa & "|" & Obser & vbNewLine
            End If

            ' Padding is written back into these text boxes, so their text keeps the trailing
            ' spaces after the entry.
            If Histo >= 10 And Histo < 20 Then
                While Len(TextEnrCulture.Text) < 40
                    TextEnrCulture.Text = TextEnrCulture.Text & " "
                End While
                While Len(TextEnrVariété.Text) < 40
                    TextEnrVariété.Text = TextEnrVariété.Text & " "
                End While
                While Len(TextEnrSemQteHa.Text) < 11
                    TextEnrSemQteHa.Text = TextEnrSemQteHa.Text & " "
                End While
                While Len(TextEnrSemDHa.Text) < 11
                    TextEnrSemDHa.Text = TextEnrSemDHa.Text & " "
                End While
                While Len(TextEnrSemDm2.Text) < 11
                    TextEnrSemDm2.Text = TextEnrSemDm2.Text & " "
                End While
                While Len(TextEnrSemDml.Text) < 11
                    TextEnrSemDml.Text = TextEnrSemDml.Text & " "
                End While
                While Len(TextEnrSemObs.Text) < 100
                    TextEnrSemObs.Text = TextEnrSemObs.Text & " "
                End While


                StrTransit1 = RepetNo & "|" & DateTrans & "|" & Parcelle & "|" & ProdEnrg & "|" & _
                    ProdBouton & "|" & TextEnrCulture.Text & "|" & TextEnrVariété.Text & "|" & DoseHa & "|" & _
                    TextEnrSemQteHa.Text & "|" & TextEnrSemDHa.Text & "|" & TextEnrSemDm2.Text & "|" & _
                    TextEnrSemDml.Text & "|" & TextEnrSemObs.Text & vbNewLine
            End If

            If Histo >= 20 And Histo < 30 Then
                While Len(TextEnrN.Text) < 5
                    TextEnrN.Text = TextEnrN.Text & " "
                End While
                ' Each comma is replaced by one period, so the length set by the padding is kept.
                TextEnrN.Text = Replace(TextEnrN.Text, ",", ".")

                While Len(TextEnrP.Text) < 5
                    TextEnrP.Text = TextEnrP.Text & " "
                End While
                TextEnrP.Text = Replace(TextEnrP.Text, ",", ".")

                While Len(TextEnrK.Text) < 5
                    TextEnrK.Text = TextEnrK.Text & " "
                End While
                TextEnrK.Text = Replace(TextEnrK.Text, ",", ".")

                ' QteHa and QteTotale come from the Histo ≥ 10 branch above, which also covers
                ' this range.
                StrTransit1 = RepetNo & "|" & DateTrans & "|" & Parcelle & "|" & ProdEnrg & "|" & _
                    NomProduit & "|" & QteHa & "|" & QteTotale & "|" & _
                    TextEnrN.Text & "|" & TextEnrP.Text & "|" & TextEnrK.Text & "|" & Obser & vbNewLine

            End If

            If Histo >= 30 And Histo < 50 Then
                StrTransit1 = RepetNo & "|" & DateTrans & "|" & Parcelle & "|" & ProdEnrg & "|" & _
                    NomProduit & "|" & QteHa & "|" & QteTotale & "|" & Obser & vbNewLine
            End If

            ' Append mode creates the file if absent and adds to it otherwise; the writer is
            ' opened and closed once per row.
            Using objFichier As New System.IO.StreamWriter(Chemin, True, System.Text.Encoding.UTF8)
                objFichier.WriteLine(StrTransit1)
                objFichier.Close()
            End Using

        Next
        ' Err was cleared just before the loop, so only errors raised while building or writing
        ' rows lead here; under Resume Next the loop still runs to its end, so rows before and
        ' after a failed one are written.
        If Err.Number <> 0 Then GoTo L1


        'Récupération du nombre de lignes du fichiers pour NbEnrBis
        Chemin = "My Documents\PelleTro\EnCours\Journal.txt"

        ' This is the same CR count as above, on Journal.txt. The journal's own numbers continue
        ' from it; a journal not yet written counts none.
        StrTransit = ""
        StrTransit1 = ""
        Dim sr2 As StreamReader = New StreamReader(Chemin, System.Text.Encoding.Default)
        StrTransit = sr2.ReadToEnd()
        StrTransit = Trim(StrTransit)
        sr2.Close()
        StrTransit1 = Mid(StrTransit, 2, Len(StrTransit) - 2)

        For i = 1 To Len(StrTransit1)

            If Asc(Mid(StrTransit1, i, 1)) = 13 Then
                NbEnrBis = NbEnrBis + 1
            End If
        Next

        ' As in the activity count, NbEnrBis ends equal to the number of CRs in the journal.
        NbEnrBis = NbEnrBis - 1

        'Enregistrement du Journal.txt
        Err.Clear()
        ' Obtours restarts from the activity file's count, so row i gets the same RepetNo here as
        ' its record just written there, linking each journal line to its record.
        For i = 0 To ListCourParc.Items.Count - 1
            Obtours = Obtours + 1
            RepetNo = Format(Obtours, "00000")

            Parcelle = ListCourParc.Items(i).SubItems(0).Text

            ProdEnrg = ListCourParc.Items(i).SubItems(3).Text
            While Len(ProdEnrg) < 40
                ProdEnrg = ProdEnrg & " "
            End While
            NbEnrBis = NbEnrBis + 1


            ' TabTotale is the journal's own running number, independent of RepetNo.
            TabTotale = Format(NbEnrBis, "00000")

            ' Layout read back by Consultations: number(5), date(10), plot name(40), ProdActe,
            ' product(40), RepetNo(5), plot, trailing separator.
            StrTransit1 = TabTotale & "|" & DateTrans & "|" & ProdEnrg & "|" & ProdActe & "|" & _
                NomProduit & "|" & RepetNo & "|" & Parcelle & "|" & vbNewLine
            Using objFichier As New System.IO.StreamWriter(Chemin, True, System.Text.Encoding.UTF8)
                objFichier.WriteLine(StrTransit1)
                objFichier.Close()
            End Using
        Next
        If Err.Number <> 0 Then GoTo L1

        ' Reached only when both passes succeed; the inputs are emptied and the date picker
        ' returns to today in long format.
        ButtonAnnulEnrProd.Text = ""
        TextEnrQteTot.Text = ""
        TextEnrQteHa.Text = ""
        DateTimePicker.Text = ""
        TextEnrObs.Text = ""

        DateTimePicker.Format = DateTimePickerFormat.Long
        DateTimePicker.Value = Date.Now
        ' Clearing ProdActe means another entry needs an activity chosen again before this runs.
        ProdActe = ""
        Affichages()
        Exit Function
        Resume L1
L1:
        ' Err.Description still holds the error, since nothing cleared it after the failing pass.
        MessageBox.Show("Enregistrement impossible : " & Err.Description, "Enregistrement d'un apport", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
    End Function

    ''' <summary>
    ''' Lists history lines in ListHisto, keeping only those that pass the Consult, ConsParc and
    ''' ConsCamp filters, and reports when none remain.
    ''' </summary>
    Private Function Consultations()


        ' affichage Historique

        Affichages()

        ListHisto.Items.Clear()
        ListHisto.Visible = True
        ListHisto.BringToFront()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim tTransit As String
        Dim Fichier As String
        Fichier = "My Documents\PelleTro\Histo\Histo.txt"

        ' Histo values of 200 or more read the running journal instead of the history file.
        If Histo >= 200 Then
            Fichier = "My Documents\PelleTro\EnCours\Journal.txt"
        End If

        On Error GoTo L2
        Dim sr As StreamReader = New StreamReader(Fichier, System.Text.Encoding.Default)
        Dim StrTransit As String
        StrTransit = sr.ReadToEnd()
        StrTransit = Trim(StrTransit)
        sr.Close()
        Dim tTransit1, tTransit2, tTransit3, tTransit4 As String
        Dim tTransit5, tTransit6 As String
        Dim i As Integer
        Dim StrTransit1 As String
        Dim Debut As Integer
        ' For 200–299 the text is used as read; otherwise the first character and the last two are
        ' removed.
        If Histo >= 200 And Histo < 300 Then
            StrTransit1 = StrTransit
        Else
            StrTransit1 = Mid(StrTransit, 2, Len(StrTransit) - 3)

        End If
        Dim j As Integer

        Dim item As ListViewItem

        For i = 1 To Len(StrTransit1)

            If Asc(Mid(StrTransit1, i, 1)) = 13 Then

                item = New ListViewItem
                ' Lines are 124 characters before the CR: 5, 10, 40, 12, 40, 5 and 5 characters
                ' with one separator after each. This matches a journal line when ProdActe is 12
                ' characters and the plot 5.
                Debut = i - 124
                tTransit = Mid(StrTransit1, Debut, 5)
                tTransit1 = Trim(Mid(StrTransit1, Debut + 6, 10))
                tTransit2 = Mid(StrTransit1, Debut + 17, 40)
                tTransit3 = Mid(StrTransit1, Debut + 58, 12)

                ' An empty Consult keeps every line; otherwise the trimmed 12-character field must
                ' equal it exactly.
                If Consult <> "" And Consult <> Trim(tTransit3) Then
                    GoTo Ici
                End If


                tTransit4 = Mid(StrTransit1, Debut + 71, 40)
                tTransit5 = Mid(StrTransit1, Debut + 112, 5)
                tTransit6 = Mid(StrTransit1, Debut + 118, 5)

                ' With ConsParc set, the 40-character field must equal column 3 of some row in
                ' ListCourParc, compared after trimming.
                If ConsParc = True Then
                    For j = 0 To ListCourParc.Items.Count - 1
                        If Trim(tTransit2) = Trim(ListCourParc.Items(j).SubItems(3).Text) Then
                            GoTo OK1
                        End If
                    Next
                    GoTo Ici

                End If
OK1:
                ' With ConsCamp set, the 5-character field must match column 0 of a row whose
                ' column 6 equals Campagne, first in ListCourParc, then in ListParc.
                If ConsCamp = True Then
                    For j = 0 To ListCourParc.Items.Count - 1
                        If tTransit6 = ListCourParc.Items(j).SubItems(0).Text And Val(ListCourParc.Items(j).SubItems(6).Text) = Campagne Then
                            GoTo OK
                        End If
                    Next
                    For j = 0 To ListParc.Items.Count - 1
                        If tTransit6 = ListParc.Items(j).SubItems(0).Text And Val(ListParc.Items(j).SubItems(6).Text) = Campagne Then
                            GoTo OK
                        End If
                    Next
                    GoTo Ici

                End If
OK:
                ' Val of a dd/MM/yyyy date reads its leading day, so any real date is nonzero
                ' while a blank field gives 0 and is skipped.
                If Val(tTransit1) <> 0 Then
                    item.Text = tTransit
                    item.SubItems.Add(tTransit1)
                    item.SubItems.Add(tTransit2)
                    item.SubItems.Add(tTransit3)
                    item.SubItems.Add(tTransit4)
                    item.SubItems.Add(tTransit5)
                    item.SubItems.Add(tTransit6)

                    ListHisto.Items.Add(item)
                End If
Ici:
            End If
        Next

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' An empty result sets Histo to 0, hides the list and restores the normal display.
        If ListHisto.Items.Count = 0 Then
            Histo = 0
            ListHisto.Visible = False
            MessageBox.Show("Rien en Fichier", Consult, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Affichages()
        End If
        Exit Function

' Resume clears the error and goes to the same empty check, so rows added before a read failure
' stay shown.
L2:
        Resume L3
L3:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        If ListHisto.Items.Count = 0 Then
            Histo = 0
            ListHisto.Visible = False
            MessageBox.Show("Rien en Fichier", Consult, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Affichages()
        End If
    End Function

    ''' <summary>
    ''' Saves ListCourParc to CourParc.txt whenever the form loses activation, unless Cartovue is
    ''' set; Accueil_GotFocus clears that flag again.
    ''' </summary>
    Private Sub Accueil_Deactivate(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles Me.Deactivate

        Dim i As Integer
        Dim j As Integer
        Dim TailleMot As Integer
        Dim Champ As String
        If Cartovue = True Then
            Exit Sub
        End If

        On Error GoTo L0

        Dim Contenu As String
        Contenu = ""
        Dim Fichier As String
        Fichier = "My Documents\PelleTro\EnCours\CourParc.txt"

        ' Each row's ten subitems are padded to 5, 3, 3, 40, 6, 6, 4, 40, 40 and 5 characters;
        ' with no value longer than its width, a line is 152 characters plus 9 separators, 161 in
        ' all.
        For i = 0 To ListCourParc.Items.Count - 1
            For j = 0 To 9
                Champ = ListCourParc.Items(i).SubItems(j).Text
                Select Case j
                    Case 0, 9
                        TailleMot = 5
                    Case 1, 2
                        TailleMot = 3
                    Case 3, 7, 8
                        TailleMot = 40
                    Case 4, 5
                        TailleMot = 6
                    Case 6
                        TailleMot = 4
                End Select

                While Len(Champ) < TailleMot
                    Champ = Champ & " "
                End While
                Contenu = Contenu & Champ & "|"
            Next
            ' Contenu ends with this row's trailing separator, so dropping the last character
            ' removes it before the newline.
            TailleMot = Len(Contenu) - 1
            Contenu = Mid(Contenu, 1, TailleMot) & vbNewLine
        Next
        ' Append is False, so the whole file is replaced with the current list each time.
        Using objFichier As New System.IO.StreamWriter(Fichier, False, System.Text.Encoding.UTF8)
            objFichier.WriteLine(Contenu)
            objFichier.Close()
        End Using
        Exit Sub

' Any error here, for example a row with fewer than ten subitems, closes the form instead of
' saving.
L0:
        Resume L1
L1:
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears Cartovue and Ilot so the next deactivation saves the list again, and shows the plot
    ''' list and enables MenuEnr only when it holds rows.
    ''' </summary>
    Private Sub Accueil_GotFocus(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles Me.GotFocus

        Cartovue = False
        Ilot = False
        If ListCourParc.Items.Count > 0 Then
            ListCourParc.Visible = True
            ListCourParc.BringToFront()
            MenuEnr.Enabled = True
        End If
    End Sub
End Class
