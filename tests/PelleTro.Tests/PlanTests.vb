Imports System.Drawing

Public Class PlanTests

    Private Shared Function Boutons(ByVal Plan As PelleTro.Plan) As List(Of Button)
        ' The parcel buttons are every button on the plan form except BTI, and the tests tell them
        ' apart by text and position.
        Return Plan.Controls.OfType(Of Button)().Where(Function(b) b IsNot Plan.BTI).ToList()
    End Function

    Private Shared Sub ClicBarre(ByVal Plan As PelleTro.Plan, ByVal Bouton As ToolBarButton)
        ' A toolbar click is raised through OnButtonClick with the chosen button, the same way the
        ' form's handler would receive it.
        Appareil.Declencher(Plan.ToolBar, "OnButtonClick", New ToolBarButtonClickEventArgs(Bouton))
    End Sub

    <Fact>
    Public Sub Job10_ImageTxtOuvreLePlanAuDemarrage()
        ' A plain Appareil, not SansPlan, makes start-up open the plan window, which the callback
        ' inspects and then closes.
        Using Appareil As New Appareil()
            ' La Noue's outline has four points, its other places zero.
            Dim Contour = Appareil.Lire("ImText\Plan1.jpg.00012.txt")
            ' The first 95 characters are kept as they are, so only the point fields after them
            ' are zeroed.
            Appareil.Ecrire("ImText\Plan1.jpg.00012.txt", Contour.Substring(0, 95) & Contour.Substring(95).Replace("00125;00040|", "00000;00000|"))
            Dim Vu As Boolean = False
            Appareil.Pendant(
                Sub()
                    Dim Plan = PelleTro.My.MyProject.Forms.Plan
                    ' This flag is captured inside the callback and asserted after Pendant
                    ' returns, once the main window is up.
                    Vu = Plan.Visible
                    Assert.Equal("\My Documents\PelleTro\Plan1.jpg", PelleTro.Module1.AdresseImage)
                    ' Each entry reads text@left,top and the entries are sorted as strings, so
                    ' button order does not matter. Each island shows its button at two places, at
                    ' left 25 and left 130.
                    Dim Places = Boutons(Plan).Select(Function(b) b.Text & "@" & b.Left & "," & b.Top).OrderBy(Function(t) t)
                    Assert.Equal({"001@130,45", "001@25,45", "002@130,135", "002@25,135"}, Places)
                    ' Inside the outline of Maïs grain (colour 09), beside its button.
                    Plan.Refresh()
                    ' Refresh followed by DoEvents lets the grid paint before pixels are copied
                    ' from the screen.
                    Application.DoEvents()
                    ' Each sample is one pixel, and the three samples are copied side by side into
                    ' a 3 × 1 bitmap.
                    Using Ecran As New Bitmap(3, 1)
                        Using Dessin = Graphics.FromImage(Ecran)
                            Dessin.CopyFromScreen(Plan.DataGrid2.PointToScreen(New Point(210, 190)), Point.Empty, New Size(1, 1))
                            ' Inside La Noue (Orge d'hiver, colour 03), and outside it, towards the corner.
                            Dessin.CopyFromScreen(Plan.DataGrid2.PointToScreen(New Point(200, 100)), New Point(1, 0), New Size(1, 1))
                            Dessin.CopyFromScreen(Plan.DataGrid2.PointToScreen(New Point(60, 30)), New Point(2, 0), New Size(1, 1))
                        End Using
                        Assert.Equal(Color.DeepSkyBlue.ToArgb(), Ecran.GetPixel(0, 0).ToArgb())
                        Assert.Equal(Color.DarkOrange.ToArgb(), Ecran.GetPixel(1, 0).ToArgb())
                        ' The point towards the corner must not carry La Noue's colour, which
                        ' shows that the zeroed places are not drawn as outline points.
                        Assert.NotEqual(Color.DarkOrange.ToArgb(), Ecran.GetPixel(2, 0).ToArgb())
                    End Using
                    ' The first toolbar button closes the plan, after which the main window must
                    ' be visible.
                    ClicBarre(Plan, Plan.ToolBarButton1)
                End Sub)
            Dim Accueil = Appareil.Accueil()
            Assert.True(Vu)
            Assert.True(Accueil.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Job9_LeBoutonDUneParcelleMontreSonIlotAjouterEtRemplacerLeMettentEnListe()
        Using Appareil As New Appareil()
            ' La Noue below one hectare, its areas written with a comma as the transfer writes them.
            Appareil.Remplacer("Histo\ParcAssol.txt", "|8,25  |8,00  |", "|0,75  |0,60  |")
            ' These values are filled inside the callback and checked after it.
            Dim Ilot As String = "", Ajout As String() = Nothing, Remplace As String() = Nothing
            Appareil.Pendant(
                Sub()
                    Dim Plan = PelleTro.My.MyProject.Forms.Plan
                    Dim Accueil = PelleTro.My.MyProject.Forms.Accueil
                    ' Ordering by top × 1000 + left sorts the buttons by row first, then by
                    ' column.
                    For Each Parcelle In Boutons(Plan).OrderBy(Function(b) b.Top * 1000 + b.Left)
                        Parcelle.PerformClick()
                        ' Each click shows the crop in Label2 and the island lines in TextBox2.
                        ' The lines are joined with ; so the result can be compared as one string.
                        Ilot &= Plan.Label2.Text & ":" & Plan.TextBox2.Text.Replace(vbCrLf, ";")
                    Next
                    ' The 002 button at (25,135) followed by Add appends island 002 and closes the
                    ' panel.
                    Boutons(Plan).Single(Function(b) b.Left = 25 And b.Top = 135).PerformClick()
                    Plan.Button2Ajout.PerformClick()
                    Assert.False(Plan.Panel2.Visible)
                    ' The 20.75 ha already listed, read from EnCours, plus 10.40 + 5.60 gives
                    ' 36.75 ha. For SAUE, 20.00 + 10.40 + 5.50 gives 35.90 ha.
                    Ajout = {Accueil.TextTotSAU.Text, Accueil.TextTotSAUE.Text}
                    Boutons(Plan).Single(Function(b) b.Left = 130 And b.Top = 45).PerformClick()
                    ' Replace swaps the list for island 001, read from ParcAssol where La Noue is
                    ' now 0,75. That gives 12.50 + 0.75 = 13.25 ha and 12.00 + 0.60 = 12.60 ha, in
                    ' two rows.
                    Plan.Button2Remplace.PerformClick()
                    Remplace = {Accueil.TextTotSAU.Text, Accueil.TextTotSAUE.Text, Accueil.ListCourParc.Items.Count.ToString()}
                    Plan.Button2Ajout.PerformClick()
                    Boutons(Plan).Single(Function(b) b.Left = 25 And b.Top = 135).PerformClick()
                    Plan.Button2Ajout.PerformClick()
                    ' Two Yes answers are queued for the toolbar clicks that follow.
                    Appareil.Repondre("Yes", "Yes")
                    ClicBarre(Plan, Plan.ToolBarButton4)
                    Assert.StartsWith("N|", Appareil.Lire("EnCours\Image.txt").TrimStart(ChrW(&HFEFF)))
                    ClicBarre(Plan, Plan.ToolBarButton3)
                    ' Another image, its dialog cancelled: no map, and the parcel buttons made anew, not
                    ' added to those of the first image.
                    Dim Annuler As New Timer With {.Interval = 100}
                    AddHandler Annuler.Tick, Sub()
                                                 Annuler.Stop()
                                                 Application.OpenForms.Cast(Of Form)().First(Function(f) f.Modal And f IsNot Plan).Close()
                                             End Sub
                    Annuler.Start()
                    Dim Echec As Exception = Nothing
                    ' Exceptions thrown in UI event handlers reach Application.ThreadException
                    ' rather than this code, so they are captured here and asserted to be null.
                    Dim Relever As Threading.ThreadExceptionEventHandler = Sub(s, ev) Echec = ev.Exception
                    AddHandler Application.ThreadException, Relever
                    ClicBarre(Plan, Plan.ToolBarButton2)
                    Plan.Refresh()
                    Application.DoEvents()
                    RemoveHandler Application.ThreadException, Relever
                    Assert.Null(Echec)
                    ' Four parcel buttons and four list rows remain, as before, not eight.
                    Assert.Equal({4, 4}, {Boutons(Plan).Count, Plan.ListViewBTI.Items.Count})
                    ClicBarre(Plan, Plan.ToolBarButton1)
                End Sub)
            Dim Accueil2 = Appareil.Accueil()
            ' The three island lines shown for each crop of island 001.
            Dim Iles = "Ilôt 001  Les Grands Champs;Ilôt 001  La Noue;Ilôt 001  Les Grands Champs;"
            Assert.Equal("Blé tendre d'hiver:" & Iles & "Orge d'hiver:" & Iles &
                         "Colza:Ilôt 002  Le Moulin;Ilôt 002  Le Pré Haut;Maïs grain:Ilôt 002  Le Moulin;Ilôt 002  Le Pré Haut;", Ilot)
            Assert.Equal({"36.75", "35.90"}, Ajout)
            Assert.Equal({"13.25", "12.60", "2"}, Remplace)
            ' The rows that Plan added are whole: deactivating the window keeps them.
            Appareil.Declencher(Accueil2, "OnDeactivate", EventArgs.Empty)
            Assert.True(Accueil2.Visible)
            ' Four rows carry campaign 2026 after the adds.
            Assert.Equal(4, Appareil.Lire("EnCours\CourParc.txt").Split(ChrW(13)).Count(Function(l) l.Contains("|2026|")))

            ' The next start opens the plan that the toolbar set, at the same address.
            Dim Adresse As String = Nothing
            Appareil.Pendant(
                Sub()
                    Adresse = PelleTro.Module1.AdresseImage
                    ClicBarre(PelleTro.My.MyProject.Forms.Plan, PelleTro.My.MyProject.Forms.Plan.ToolBarButton1)
                End Sub)
            Appareil.Redemarrer()
            Assert.Equal("\My Documents\PelleTro\Plan1.jpg", Adresse)
        End Using
    End Sub

End Class
