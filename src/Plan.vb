''' <summary>
''' Shows a plan image in DataGrid2 and draws on it the parcel outlines stored in ImText files whose
''' names begin with the image's file name. InitPlan resets the per-file arrays and removes earlier
''' parcel buttons. Lecture then reads each file into those arrays. DessinTracer draws the red
''' outlines, fills marked outlines with a colour looked up in Cultures.txt through LabelsCouleurs,
''' and on its first run after InitPlan adds a button for each file that has a click position.
''' Tapping a button opens Panel2 with the file's Ilôt lines, and adding or replacing copies
''' matching parcels from ParcAssol.txt into Accueil's current list and totals their areas.
''' </summary>
Public Class Plan
    Dim PhotoSize0 As Size
    Dim Picture1Size0 As Size
    Dim NomFichierBTI As String
    ''' <summary>
    ''' Lecture uses this as its loop index over files, so after that loop it holds the number of
    ''' files read. DessinTracer takes it as its last file index, and index Fic itself, left at zero
    ''' by InitPlan, draws nothing.
    ''' </summary>
    Dim Fic As Integer
    ''' <summary>
    ''' APosX and APosY hold, for each ImText file (first index), the outline's points numbered from
    ''' 1 (second index). Index 0 stays zero, and a zero coordinate ends an outline. Rempli is a
    ''' file's fill flag. PosX, PosY and RempliEnCours describe one further outline that
    ''' DessinTracer draws after the files' outlines.
    ''' </summary>
    Dim APosX(100, 50), APosY(100, 50), Rempli(100), PosX(50), PosY(50), NbPos, XPos, YPos, RempliEnCours As Integer
    ''' <summary>
    ''' FicImage holds each file's full path, which DessinTracer stores in ListViewBTI so that
    ''' BTI_Click can open the file again.
    ''' </summary>
    Dim MinPosX(100), MaxPosX(100), MinPosY(100), MaxPosY(100) As Integer, FicImage(100) As String
    Dim OK As Integer
    Dim Loupe As Boolean
    ''' <summary>
    ''' Pixel position of each file's parcel button; a position of 0,0 means the file gets no
    ''' button.
    ''' </summary>
    Dim PosClickX(100), PosClickY(100) As Integer
    ''' <summary>
    ''' NoIlot is each file's button caption; Culture is its crop name, looked up in Cultures.txt to
    ''' pick the fill colour.
    ''' </summary>
    Dim NoIlot(100), Culture(100) As String
    ''' <summary>
    ''' CoulCulture is the two-character colour code that LabelsCouleurs turns into LabelCouleur's
    ''' colour. CultureEnCours is the crop of the file opened by the last tapped button, and it
    ''' colours the PosX outline.
    ''' </summary>
    Dim CultureEnCours, CoulCulture As String
    Dim LigneCulture As Integer
    ''' <summary>
    ''' Must run before Lecture. It zeroes every per-file slot, so slots beyond the files read end
    ''' their outlines at once, and it sets Pass to 0 so the next DessinTracer creates fresh
    ''' buttons.
    ''' </summary>
    Private Function InitPlan()
        Dim Lig As Integer
        For Lig = 0 To 50
            PosX(Lig) = 0
            PosY(Lig) = 0
        Next Lig
        For Lig = 0 To 100
            Dim Col As Integer
            For Col = 0 To 50
                APosX(Lig, Col) = 0
                APosY(Lig, Col) = 0
            Next Col
            Rempli(Lig) = 0
            MinPosX(Lig) = 0
            MaxPosX(Lig) = 0
            MinPosY(Lig) = 0
            MaxPosY(Lig) = 0
            FicImage(Lig) = ""
            Culture(Lig) = ""
            PosClickX(Lig) = 0
            PosClickY(Lig) = 0
        Next Lig
        Fic = 0
        NbPos = 0
        XPos = 0
        YPos = 0
        RempliEnCours = 0
        OK = 0
        Loupe = False
        Pass = 0
        Ilot = False
        CultureEnCours = ""
        CoulCulture = ""
        LigneCulture = 0
        On Error Resume Next
        ' Controls are walked from the end so that removing one does not shift the indexes still
        ' to be visited.
        For Lig = Me.Controls.Count - 1 To 0 Step -1
            If Me.Controls.Item(Lig).Name = "BTI" Then
                ' The designer's BTI button and the parcel buttons of an earlier image are taken
                ' out of Me.Controls so they hold no place among the indexes BTI_Click pairs with
                ' ListViewBTI entries.
                Me.Controls.RemoveAt(Lig)
            End If

        Next Lig
        ListViewBTI.Items.Clear()

    End Function
    Dim Pass As Integer
    ''' <summary>
    ''' Rebuilds everything for the image at AdresseImage: it draws the map once, gathers the
    ''' matching ImText files, parses each into the per-file arrays, then calls DessinTracer. Under
    ''' On Error Resume Next, a failing statement is passed over and the next one runs.
    ''' </summary>
    Private Function Lecture()
        On Error Resume Next
        ' Code 00 gives white in LabelsCouleurs, which stays the colour until a culture is
        ' matched.
        CoulCulture = "00"
        LabelCouleur.BackColor = Color.White
        DataGrid2.Visible = True
        DataGrid2.BringToFront()
        ListBox2.Items.Clear()
        Dim Fichier2 As String
        Dim Valeur2 As String
        Dim Repertoires As New IO.DirectoryInfo("My Documents\PelleTro\ImText\")
        Dim Fichiers() As IO.FileInfo = Repertoires.GetFiles()
        Dim Fichier As IO.FileInfo
        Dim Graphique As Graphics = DataGrid2.CreateGraphics()
        Dim Cle As Object
        Dim Fichier3, Ligne, Lig1, Lig2 As String
        ' The grid is sized to the image, and the image is drawn 20 pixels down, the same offset
        ' DataGrid2_Paint uses.
        Dim ImagePlan As New Bitmap(AdresseImage)
        DataGrid2.Size = ImagePlan.Size
        Graphique.DrawImage(ImagePlan, 0, 20)
        ImagePlan.Dispose()
        Graphique.Dispose()
        For Each Fichier In Fichiers
            Fichier2 = "\My Documents\PelleTro\" & (Fichier.Name)
            ' Only ImText files whose name begins with the image file's name are kept. For an
            ' AdresseImage of "\My Documents\PelleTro\Plan1.jpg", any ImText file named
            ' "Plan1.jpg" followed by more characters matches.
            If Len(Fichier2) > Len(AdresseImage) Then
                If Mid(Fichier2, 1, Len(AdresseImage)) = AdresseImage Then
                    ListBox2.Items.Add(Fichier.Name)
                End If
            End If
        Next Fichier
        Dim TabIlot(30) As String
        Dim Longueur, Pointvirgule, Car2 As Integer
        Dim Ch1, ChX, ChY As String
        ' Each file takes the index of its place in ListBox2. FicImage, Culture, APosX, APosY,
        ' PosClickX, PosClickY, Rempli and NoIlot all share that index.
        For Fic = 0 To ListBox2.Items.Count - 1
            Longueur = 0
            Pointvirgule = 0
            Ligne = "My Documents\PelleTro\ImText\" & (ListBox2.Items(Fic))
            FicImage(Fic) = Ligne
            Dim myStream3 As New IO.StreamReader((Ligne), System.Text.Encoding.Default)
            Ch1 = myStream3.ReadToEnd()
            Ch1 = Trim(Ch1)
            myStream3.Close()
            Lig1 = Mid(Ch1, 1, 4)
            ' The crop name is the 40 characters from position 6, trimmed.
            Culture(Fic) = Trim(Mid(Ch1, 6, 40))
            ' Outline points lie between positions 48 and 645. Each ';' starts a new point
            ' numbered from 1, and the five characters before it are X; the five characters before
            ' the next '|' are Y. For '00123;00456|' the point gets X 123 and Y 456.
            For Longueur = 48 To 645
                Lig2 = Mid(Ch1, Longueur, 1)
                If Lig2 = ";" Then
                    Pointvirgule = Pointvirgule + 1
                    APosX(Fic, Pointvirgule) = Val(Mid(Ch1, Longueur - 5, 5))
                End If
                If Lig2 = "|" Then
                    APosY(Fic, Pointvirgule) = Val(Mid(Ch1, Longueur - 5, 5))
                End If
            Next Longueur
            ' Fixed positions follow the outline: button X at 648 and Y at 654 (five characters
            ' each), and the fill flag as one digit at 660.
            PosClickX(Fic) = Val(Mid(Ch1, 648, 5))
            PosClickY(Fic) = Val(Mid(Ch1, 654, 5))
            Rempli(Fic) = Val(Mid(Ch1, 660, 1))
            ' Each '§' marks an Ilôt entry. Its three characters at offset 11 become the file's
            ' button caption, so when a file has several entries the last one sets NoIlot.
            For Longueur = 662 To Len((Ch1))
                Lig2 = Mid(Ch1, Longueur, 1)
                If Lig2 = "§" Then
                    ChY = Mid(Ch1, Longueur + 1, 5)
                    ChX = Mid(Ch1, Longueur + 7, 3)
                    NoIlot(Fic) = Mid(Ch1, Longueur + 11, 3)
                    Ligne = Mid(Ch1, Longueur + 15, 41)
                    Car2 = InStr(Ligne, "|")
                    Ligne = Mid(Ligne, 1, Car2 - 1)
                End If
            Next Longueur
        Next Fic
        DessinTracer()
    End Function
    ''' <summary>
    ''' Draws onto DataGrid2 through CreateGraphics, so it has to follow the map drawing, as Lecture
    ''' and DataGrid2_Paint both do, or the map would cover it. For files 0 to Fic it joins
    ''' consecutive points with red lines, fills outlines whose Rempli is above zero, and on its
    ''' first run adds the buttons. It then draws the PosX outline.
    ''' </summary>
    Private Function DessinTracer()
        On Error Resume Next
        Dim Graphique As Graphics = DataGrid2.CreateGraphics()
        Dim P As New Pen(Color.Red, 3)
        Dim Lig, Col As Integer

        For Lig = 0 To Fic

            ' Outlines are left open: the last point is not joined back to point 1, and only a
            ' fill closes the shape. With n points, n-1 segments are drawn.
            For Col = 1 To 50

                If APosX(Lig, Col) = 0 Or APosY(Lig, Col) = 0 Then
                    Exit For
                End If
                If Col > 1 Then
                    Graphique.DrawLine(P, APosX(Lig, Col), APosY(Lig, Col),
                        APosX(Lig, Col - 1), APosY(Lig, Col - 1))
                End If

            Next Col

            If Rempli(Lig) > 0 Then
                Dim Coul As Color
                Dim Chaine, Lignes, NomCult As String
                Dim Longueur, NoCaract As Integer
                Dim Fic4 As String
                Dim Fic5 As IO.StreamReader
                ' Cultures.txt is read again for each filled outline.
                Fic4 = "My Documents\PelleTro\ImText\Cultures.txt"
                Fic5 = New IO.StreamReader(Fic4, System.Text.Encoding.Default)
                Chaine = Fic5.ReadToEnd
                Lignes = Trim(Chaine)
                Fic5.Close()
                ' Each record ends at a carriage return. The crop name is the 40 characters
                ' starting 43 before it, and the colour code is the two characters at name
                ' position + 41. With a carriage return at 44, the name is 1 to 40 and the code 42
                ' to 43. The last matching line wins, and with no match CoulCulture keeps its
                ' previous value.
                For Longueur = 1 To Len(Lignes)
                    If Asc(Mid(Lignes, Longueur, 1)) = 13 Then
                        NoCaract = Longueur - 43
                        NomCult = Trim(Mid(Lignes, NoCaract, 40))
                        If NomCult = Culture(Lig) Then
                            CoulCulture = Trim(Mid(Lignes, NoCaract + 41, 2))
                        End If
                    End If
                Next Longueur
                ' LabelCouleur is set from CoulCulture, and its colour is read back as the brush
                ' colour.
                Call LabelsCouleurs()
                Coul = LabelCouleur.BackColor
                Dim Brosse As New SolidBrush(Coul)
                ' The fill takes the outline's points up to its first zero (Col), at most 1 to 49.
                ' Point 50 is drawn in the outline but left out of the fill.
                Dim MesPoints(Math.Min(Col, 50) - 2) As Point
                Dim NoPoint As Integer
                For NoPoint = 1 To MesPoints.Length
                    MesPoints(NoPoint - 1) = New Point(APosX(Lig, NoPoint), APosY(Lig, NoPoint))
                Next NoPoint
                Graphique.FillPolygon(Brosse, MesPoints)
                Brosse.Dispose()
            End If
            ' Buttons are made only on the first run after InitPlan (Pass 0) and only for files
            ' with a click position, so repaints do not add duplicates.
            If Pass > 0 Or (PosClickY(Lig) = 0 And PosClickX(Lig) = 0) Then Continue For
            Dim NouvBTI As New Button
            Me.Controls.Add(NouvBTI)
            AddHandler NouvBTI.Click, AddressOf BTI_Click
            With NouvBTI
                .Name = "BTI"
                .Font = New Font("Tahoma", 8, FontStyle.Regular)
                .Width = 72
                .Height = 30
                .Top = PosClickY(Lig)
                .Left = PosClickX(Lig)
                .Text = NoIlot(Lig)
                .BringToFront()
            End With
            Dim item1 As New ListViewItem
            ' The entry's text is the control count after adding, and sub-item 1 is the file path
            ' BTI_Click opens. Entries are added in file order.
            item1.Text = Me.Controls.Count
            item1.SubItems.Add(FicImage(Lig))
            ListViewBTI.Items.Add(item1)
        Next Lig
        ' Set after the loop so that later repaints skip button creation until InitPlan resets it.
        Pass = 1
        ' The extra outline is drawn only when its first point is set.
        If PosX(1) > 0 And PosY(1) > 0 Then
            For Col = 1 To 50
                If PosX(Col) = 0 Or PosY(Col) = 0 Then
                    Exit For

                End If

                If Col > 1 Then

                    Graphique.DrawLine(P, PosX(Col), PosY(Col),
                        PosX(Col - 1), PosY(Col - 1))
                End If

            Next Col
            ' A value of 2 fills it with the colour of CultureEnCours, the crop of the last tapped
            ' parcel button.
            If RempliEnCours = 2 Then
                Dim Coul As Color
                Dim Chaine, Lignes, NomCult As String
                Dim Longueur, NoCaract As Integer
                Dim Fic4 As String
                Dim Fic5 As IO.StreamReader
                Fic4 = "My Documents\PelleTro\ImText\Cultures.txt"
                Fic5 = New IO.StreamReader(Fic4, System.Text.Encoding.Default)
                Chaine = Fic5.ReadToEnd
                Lignes = Trim(Chaine)
                Fic5.Close()
                For Longueur = 1 To Len(Lignes)
                    If Asc(Mid(Lignes, Longueur, 1)) = 13 Then
                        NoCaract = Longueur - 43
                        NomCult = Trim(Mid(Lignes, NoCaract, 40))
                        If NomCult = CultureEnCours Then
                            CoulCulture = Trim(Mid(Lignes, NoCaract + 41, 2))
                        End If
                    End If
                Next Longueur

                Call LabelsCouleurs()

                Coul = LabelCouleur.BackColor
                Dim Brosse As New SolidBrush(Coul)
                ' Unlike the file outlines, this fill always takes points 1 to 49, zero points
                ' included.
                Dim MesPoints(48) As Point
                Dim NoPoint As Integer
                For NoPoint = 1 To 49
                    MesPoints(NoPoint - 1) = New Point(PosX(NoPoint), PosY(NoPoint))
                Next NoPoint

                Graphique.FillPolygon(Brosse, MesPoints)
                Brosse.Dispose()
            End If

        End If
        P.Dispose()
        Graphique.Dispose()

    End Function
    ''' <summary>
    ''' Maps codes 1 to 14 to fixed colours. Any other value, such as '00', an empty code or 15,
    ''' leaves white. The colour is passed on through LabelCouleur rather than returned.
    ''' </summary>
    Private Function LabelsCouleurs()
        LabelCouleur.BackColor = Color.White
        If Val(CoulCulture) = 1 Then
            LabelCouleur.BackColor = Color.Maroon
        ElseIf Val(CoulCulture) = 2 Then
            LabelCouleur.BackColor = Color.Red
        ElseIf Val(CoulCulture) = 3 Then
            LabelCouleur.BackColor = Color.DarkOrange
        ElseIf Val(CoulCulture) = 4 Then
            LabelCouleur.BackColor = Color.Yellow
        ElseIf Val(CoulCulture) = 5 Then
            LabelCouleur.BackColor = Color.OliveDrab
        ElseIf Val(CoulCulture) = 6 Then
            LabelCouleur.BackColor = Color.Lime
        ElseIf Val(CoulCulture) = 7 Then
            LabelCouleur.BackColor = Color.PaleGreen
        ElseIf Val(CoulCulture) = 8 Then
            LabelCouleur.BackColor = Color.PaleTurquoise
        ElseIf Val(CoulCulture) = 9 Then
            LabelCouleur.BackColor = Color.DeepSkyBlue
        ElseIf Val(CoulCulture) = 10 Then
            LabelCouleur.BackColor = Color.RoyalBlue
        ElseIf Val(CoulCulture) = 11 Then
            LabelCouleur.BackColor = Color.Navy
        ElseIf Val(CoulCulture) = 12 Then
            LabelCouleur.BackColor = Color.MediumOrchid
        ElseIf Val(CoulCulture) = 13 Then
            LabelCouleur.BackColor = Color.Magenta
        ElseIf Val(CoulCulture) = 14 Then
            LabelCouleur.BackColor = Color.Gainsboro
        End If
    End Function
    ''' <summary>
    ''' Finds which file the tapped button belongs to, reads that file and lists each Ilôt number
    ''' and its label in TextBox2 on Panel2. It keeps the file's path in NomFichierBTI and its crop
    ''' in CultureEnCours for the Ajout and Remplace buttons. Any error jumps to L1, which clears
    ''' and hides the panel.
    ''' </summary>
    Private Sub BTI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTI.Click
        On Error GoTo L1
        Panel2.Visible = True
        Panel2.BringToFront()

        TextBox2.Text = ""
        TextBox2.BringToFront()
        NomFichierBTI = ""
        Dim Ind As Integer
        Dim Lig As Integer = 0
        ' The tapped button is found only by its place in Me.Controls. BringToFront puts each new
        ' button at the front of Me.Controls, so this loop walks ListViewBTI from its newest
        ' entry, pairing it with index 1, the next newest with 2, and so on. Panel2.BringToFront
        ' above also moves a control to the front before the index is read, so changing which
        ' controls are brought to the front, or in what order, changes the pairing.
        Dim LigneParcelle As Integer = Me.Controls.IndexOf(CType(sender, Control))
        Dim Ligne, Champ, Champ2, Ch1 As String
        Dim Pos, Longueur As Integer
        For Ind = ListViewBTI.Items.Count - 1 To 0 Step -1
            Lig = Lig + 1
            If Lig = LigneParcelle Then
                NomFichierBTI = ListViewBTI.Items(Ind).SubItems(1).Text
                GoTo L0
            End If
        Next Ind
        ' When no entry pairs with the button, Panel2 stays shown with an empty text box and
        ' NomFichierBTI stays empty.
        Exit Sub
L0:
        Dim myStream2 As New IO.StreamReader((NomFichierBTI), System.Text.Encoding.Default)
        Ch1 = myStream2.ReadToEnd()
        Ch1 = Trim(Ch1)
        myStream2.Close()
        CultureEnCours = Trim(Mid(Ch1, 6, 40))
        Label2.Text = CultureEnCours
        ' Each '§' entry gives a three-character number at offset 11 and a label of up to 41
        ' characters from offset 15, cut at its first '|'. A label with no '|' makes Mid fail,
        ' which ends in L1.
        For Longueur = 290 To Len((Ch1))
            Ligne = Mid(Ch1, Longueur, 1)
            If Ligne = "§" Then
                Champ = Mid(Ch1, Longueur + 11, 3)
                Champ2 = Mid(Ch1, Longueur + 15, 41)
                Pos = InStr((Champ2), "|")
                Champ2 = Mid(Champ2, 1, Pos - 1)
                TextBox2.Text += "Ilôt " & Champ & "  " & (Champ2) & (vbCrLf)
            End If
        Next Longueur

        Exit Sub
L1:
        Resume L2
L2:
        TextBox2.Text = ""
        Panel2.Visible = False
    End Sub
    ''' <summary>
    ''' Refills Accueil.ListParc from ParcAssol.txt with the parcels of the current Campagne, one
    ''' row of ten columns per record. Any error jumps to L1 and ends the function, leaving the rows
    ''' added so far.
    ''' </summary>
    Private Function RechargeParcelles()
        On Error GoTo L1
        Accueil.ListCourParc.Height = 250
        Accueil.ListParc.Items.Clear()
        Accueil.ListParc.Visible = True
        Accueil.ListParc.BringToFront()
        Dim Fic1 As String
        Dim Fic2 As IO.StreamReader
        Fic1 = "My Documents\PelleTro\Histo\ParcAssol.txt"
        Fic2 = New IO.StreamReader(Fic1, System.Text.Encoding.Default)
        Dim Texte As String, Longueur, NoCaract As Integer
        Texte = Fic2.ReadToEnd()
        Texte = Trim(Texte)
        Fic2.Close()
        ' The first and last characters of the trimmed file are dropped before records are read.
        Texte = Mid(Texte, 2, Len((Texte)) - 2)
        ' Each record is the 161 characters before a carriage return: XNoParc (5), XRegistre (3),
        ' XNoIlot (3), XNom (40), XSAU (6), XSAUE (6), XCampagne (4), XCulture (40),
        ' XFamille (40) and XNoPlan (5), with one separator between fields. Only records
        ' whose season equals Campagne are kept.
        For Longueur = 1 To Len((Texte))
            If Asc(Mid(Texte, Longueur, 1)) = 13 Then
                ' With a carriage return at 162, the record runs from 1 to 161.
                NoCaract = Longueur - 161
                Dim XNoParc As String
                Dim XRegistre As String
                Dim XNoIlot As String
                Dim XNom As String
                Dim XSAU As String
                Dim XSAUE As String
                Dim XCampagne As String
                Dim XCulture As String
                Dim XFamille As String
                Dim item1 As New ListViewItem
                Dim XNoPlan As String
                XNoParc = Trim(Mid(Texte, NoCaract, 5))
                XRegistre = Mid(Texte, NoCaract + 6, 3)
                XNoIlot = Mid(Texte, NoCaract + 10, 3)
                XNom = Mid(Texte, NoCaract + 14, 40)
                XSAU = Mid(Texte, NoCaract + 55, 6)
                XSAUE = Mid(Texte, NoCaract + 62, 6)
                XCampagne = Mid(Texte, NoCaract + 69, 4)
                If Val(XCampagne) <> Campagne Then Continue For
                XCulture = Mid(Texte, NoCaract + 74, 40)
                XFamille = Mid(Texte, NoCaract + 115, 40)
                XNoPlan = Mid(Texte, NoCaract + 156, 5)
                ' Nothing compares as 0 here, so a parcel number that is zero or does not start
                ' with a number gives no row.
                If Val(XNoParc) <> Nothing Then
                    item1.Text = XNoParc
                    item1.SubItems.Add(XRegistre)
                    item1.SubItems.Add(XNoIlot)
                    item1.SubItems.Add(Trim(XNom))
                    ' Val stops at a comma, so "12,50" would total as 12 and "0,75" as 0. The
                    ' comma becomes a point here so that AjoutListCourParc can add the areas with Val.
                    If InStr(XSAU, ",") > 0 Then
                        XSAU = Replace(XSAU, ",", ".")
                    End If
                    item1.SubItems.Add(Trim(XSAU))
                    If InStr(XSAUE, ",") > 0 Then
                        XSAUE = Replace(XSAUE, ",", ".")
                    End If
                    item1.SubItems.Add(Trim(XSAUE))
                    item1.SubItems.Add(XCampagne)
                    item1.SubItems.Add(Trim(XCulture))
                    item1.SubItems.Add(Trim(XFamille))

                    ' AjoutListCourParc relies on this sub-item order: 0 is the number, 4 is SAU,
                    ' 5 is SAUE and 9 is the plan.
                    item1.SubItems.Add(Trim(XNoPlan))
                    Accueil.ListParc.Items.Add(item1)
                End If
            End If
        Next Longueur
L0:
        Exit Function
L1:
        Resume L0
    End Function
    ''' <summary>
    ''' Adds to Accueil.ListCourParc the parcels named in the file of the last tapped button,
    ''' skipping numbers already listed, and updates the SAU and SAUE totals. For each '§' entry,
    ''' the five characters after it are compared with column 0 of ListParc, which RechargeParcelles
    ''' rebuilds for each entry. Errors are passed over.
    ''' </summary>
    Private Function AjoutListCourParc()
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim Ligne, NoIlot, Champ As String
        Dim myStream As New IO.StreamReader((NomFichierBTI), System.Text.Encoding.Default)
        Dim ch1 As String
        Dim Lignes, Lig1, Lig2 As Integer
        ch1 = myStream.ReadToEnd()
        ch1 = Trim(ch1)
        myStream.Close()
        'Recup NoIlot
        For Lignes = 290 To Len((ch1))
            Ligne = Mid(ch1, Lignes, 1)
            If Ligne = "§" Then
                NoIlot = Mid(ch1, Lignes + 1, 5)
                'Recup Code Parc
                Call RechargeParcelles()
                For Lig1 = 0 To Accueil.ListParc.Items.Count - 1
                    If Accueil.ListParc.Items(Lig1).SubItems(0).Text = NoIlot Then
                        For Lig2 = 0 To Accueil.ListCourParc.Items.Count - 1
                            If Accueil.ListCourParc.Items(Lig2).SubItems(0).Text = Accueil.ListParc.Items(Lig1).SubItems(0).Text Then
                                ' A parcel already in the current list ends the handling of this
                                ' entry at once and moves on to the next character of the file.
                                GoTo L0
                            End If
                        Next Lig2
                        Dim Ajout As New ListViewItem
                        Ajout.Text = Accueil.ListParc.Items(Lig1).SubItems(0).Text
                        ' Sub-items 1 to 9 are copied, as a row of the current list holds ten. SAU
                        ' (4) and SAUE (5) are added to running totals that are not reset here.
                        For Lig2 = 1 To 9
                            Ajout.SubItems.Add(Accueil.ListParc.Items(Lig1).SubItems(Lig2).Text)
                            If Lig2 = 4 Then
                                TotSAU = TotSAU + Val(Accueil.ListParc.Items(Lig1).SubItems(Lig2).Text)
                            End If
                            If Lig2 = 5 Then
                                TotSAUE = TotSAUE + Val(Accueil.ListParc.Items(Lig1).SubItems(Lig2).Text)
                            End If
                        Next Lig2
                        Accueil.ListCourParc.Items.Add(Ajout)
                        ' Totals are shown with two decimals and a point, whatever the regional
                        ' decimal sign.
                        Accueil.TextTotSAU.Text = Format(TotSAU, "###0.00")
                        Accueil.TextTotSAU.Text = Replace(Accueil.TextTotSAU.Text, ",", ".")
                        Accueil.TextTotSAUE.Text = Format(TotSAUE, "###0.00")
                        Accueil.TextTotSAUE.Text = Replace(Accueil.TextTotSAUE.Text, ",", ".")
                    End If
                Next Lig1
            End If
L0:
        Next Lignes
        Cursor.Current = Cursors.Default

    End Function
    Private Sub DataGrid2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DataGrid2.Paint
        ' Drawing done through CreateGraphics is not kept by the control, so each paint draws the
        ' map again at y 20 and reruns DessinTracer.
        ' An image that cannot be read, as when none was chosen, leaves the grid without a map.
        ' The bitmap is released once drawn, which frees the image file.
        On Error Resume Next
        Dim ImagePlan As New Bitmap(AdresseImage)
        e.Graphics.DrawImage(ImagePlan, 0, 20)
        ImagePlan.Dispose()
        DessinTracer()
    End Sub
    Private Sub Button2Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2Close.Click
        TextBox2.Text = ""
        Panel2.Visible = False
    End Sub

    Private Sub Button2Ajout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2Ajout.Click

        Call AjoutListCourParc()
        TextBox2.Text = ""
        Panel2.Visible = False
    End Sub

    Private Sub Button2Remplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2Remplace.Click
        ' Clearing the list and zeroing both totals first makes the totals cover only the parcels
        ' added next.
        Accueil.ListCourParc.Items.Clear()
        TotSAU = 0
        TotSAUE = 0
        Call AjoutListCourParc()
        TextBox2.Text = ""
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' When there is no image address, the file dialog supplies one. In both cases InitPlan must
    ''' precede Lecture, so that old buttons and arrays are cleared before the new files are read.
    ''' </summary>
    Private Sub Plan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(AdresseImage) <> "" Then
            Call InitPlan()
            Call Lecture()
        Else
            OpenFileDialogImages.ShowDialog()
            AdresseImage = OpenFileDialogImages.FileName
            Call InitPlan()
            Call Lecture()
        End If
    End Sub

    Private Sub ToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick

        ' Opens another image and rebuilds the plan the same way as Plan_Load.
        If e.Button Is ToolBarButton2 Then
            OpenFileDialogImages.ShowDialog()
            AdresseImage = OpenFileDialogImages.FileName
            Call InitPlan()
            Call Lecture()
        ElseIf e.Button Is ToolBarButton3 Then
            Dim response As DialogResult
            Dim Enreg As String
            ' Displays a MessageBox using the Question icon and specifying 
            ' Yes as the default action.
            response = MessageBox.Show("Activer l'affichage automatique de cette image au démarrage du logiciel ?", _
            "Travail sur Plan", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Image.txt is overwritten with 'O|' and the image path to show the image at startup,
            ' or with 'N|' to not show it.
            If response = DialogResult.Yes Then
                Enreg = "O|" & AdresseImage
            Else
                Enreg = "N|"
            End If
            Using writer As IO.StreamWriter = _
            New IO.StreamWriter("My Documents\PelleTro\EnCours\Image.txt", False, System.Text.Encoding.UTF8)
                writer.Write(Enreg & vbCrLf)
                writer.Close()

            End Using
        ElseIf e.Button Is ToolBarButton4 Then
            Dim response As DialogResult
            Dim Enreg As String
            ' Displays a MessageBox using the Question icon and specifying 
            ' Yes as the default action.
            response = MessageBox.Show("Désactiver l'affichage automatique de l'image au démarrage du logiciel ?", _
            "Travail sur Plan", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Only a Yes writes 'N|'; a No leaves Image.txt as it was.
            If response = DialogResult.Yes Then
                Enreg = "N|"
            Else
                Exit Sub
            End If
            Using writer As IO.StreamWriter = _
            New IO.StreamWriter("My Documents\PelleTro\EnCours\Image.txt", False, System.Text.Encoding.UTF8)
                writer.WriteLine(Enreg)
                writer.Close()

            End Using
        Else
            ' Any other toolbar button closes the form.
            Me.Close()

        End If

    End Sub

End Class
