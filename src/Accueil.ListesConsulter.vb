' Event handlers for the Accueil form that manage the current parcel list, prepare an entry panel
' from a chosen product, and start history consultations. Removing a parcel lowers the shared
' totals TotSAU and TotSAUE. The product handler later copies their formatted text as the default
' area, so parcels are settled before a product is picked. The shared Histo value steers both
' halves: its range decides which entry fields a product selection fills, and the consultation
' menus set it to a code before calling Consultations with a Consult label. MenuConsRecents and
' MenuConsHistoGen act as a checked pair that selects the 2xx or 1xx codes.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles between Angle0 and Angle90; any orientation other than Angle0, such as Angle180 or
    ''' Angle270, also goes back to Angle0.
    ''' </summary>
    Private Sub MenuRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRotation.Click
        If Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle0 Then
            Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle90
        Else
            Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle0
        End If
    End Sub

    ''' <summary>
    ''' Clicking any column header throws away the current selection. The totals and their text
    ''' boxes are zeroed and saving is disabled before the list is emptied and RechargeParcelles is
    ''' called, so no total carries values from the rows just cleared.
    ''' </summary>
    Private Sub ListCourParc_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListCourParc.ColumnClick
        TotSAU = 0
        TotSAUE = 0
        TextTotSAU.Text = ""
        TextTotSAUE.Text = ""
        Ilot = False
        MenuEnr.Enabled = False
        ListCourParc.Items.Clear()
        Ilot = False
        RechargeParcelles()
    End Sub

    Private Sub ListCourParc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListCourParc.SelectedIndexChanged

        ' When nothing is selected, SelectedIndices(0) raises an error; this handler turns that,
        ' and any other runtime error, into a silent exit through L0.
        On Error GoTo L1
        'retrait de la parcelle courante si elle est cochée
        Dim Rep As String
        Dim ix As Integer


        ix = ListCourParc.SelectedIndices(0)
        ' Rows whose column 4 reads as zero are left in place without asking for confirmation.
        If Val(ListCourParc.Items(ix).SubItems(4).Text) = 0 Then
            Exit Sub
        End If

        Rep = Trim(ListCourParc.Items(ix).SubItems(3).Text)
        Dim retour As DialogResult
        retour = MessageBox.Show("Confirmation du Retrait de la parcelle", Rep, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If retour = DialogResult.Yes Then
            ' Column 4 is subtracted from TotSAU and column 5 from TotSAUE. Format can write a
            ' comma as the decimal separator under a French locale, so it is replaced by a dot,
            ' the only separator Val reads when this text is parsed again.
            TotSAU = TotSAU - Val(ListCourParc.Items(ix).SubItems(4).Text)
            TextTotSAU.Text = Format(TotSAU, "###0.00")
            TextTotSAU.Text = Replace(TextTotSAU.Text, ",", ".")

            TotSAUE = TotSAUE - Val(ListCourParc.Items(ix).SubItems(5).Text)
            TextTotSAUE.Text = Format(TotSAUE, "###0.00")
            TextTotSAUE.Text = Replace(TextTotSAUE.Text, ",", ".")

            ListCourParc.Items.RemoveAt(ix)

            ' When the remaining total area reaches zero or below, saving is disabled.
            If TotSAU <= 0 Then
                MenuEnr.Enabled = False
            End If
        End If
L0:
        Exit Sub
L1:
        Resume L0
    End Sub

    Private Sub ListProduit_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListProduit.ColumnClick
        Affichages()
    End Sub

    Private Sub ListProduit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListProduit.SelectedIndexChanged
        On Error GoTo L1
        Dim ix As Integer
        ix = ListProduit.SelectedIndices(0)
        ' Mid(text, 1, n) compares only the leading characters of the category column, so a longer
        ' label starting with "Bovins" also matches. These livestock and organic categories take
        ' their area from TextTotSAUE; every other product takes it from TextTotSAU.
        If Mid(ListProduit.Items(ix).SubItems(3).Text, 1, 6) = "Bovins" _
            Or Mid(ListProduit.Items(ix).SubItems(3).Text, 1, 14) = "Ovins, Caprins" _
            Or Mid(ListProduit.Items(ix).SubItems(3).Text, 1, 6) = "Equins" _
            Or Mid(ListProduit.Items(ix).SubItems(3).Text, 1, 7) = "Porcins" _
            Or Mid(ListProduit.Items(ix).SubItems(3).Text, 1, 9) = "Volailles" _
            Or Mid(ListProduit.Items(ix).SubItems(3).Text, 1, 14) = "Autres animaux" _
            Or Mid(ListProduit.Items(ix).SubItems(3).Text, 1, 29) = "Autres amendements organiques" Then

            TextEnrHa.Text = TextTotSAUE.Text
        Else
            TextEnrHa.Text = TextTotSAU.Text
        End If
        'on inhibe la modification de la surface si + d'une parcelle
        If ListCourParc.Items.Count = 1 Then
            TextEnrHa.Enabled = True
        Else
            TextEnrHa.Enabled = False
        End If

        TextEnrNoProd.Text = Format(ListProduit.Items(ix).SubItems(0).Text, "000")
        ButtonAnnulEnrProd.Text = ListProduit.Items(ix).SubItems(3).Text
        TextEnrQteHa.Text = ListProduit.Items(ix).SubItems(4).Text
        TextEnrQteTot.Text = ""
        TextEnrN.Text = ""
        TextEnrP.Text = ""
        TextEnrK.Text = ""

        ' The Histo range chooses the entry form: 1-9 intervention time, 10-19 sowing, 20-29
        ' fertilizer, 30-49 irrigation. Any other value fills only the common fields.
        If Histo >= 1 And Histo < 10 Then
            'Intervention
            Dim H1, MM1, HM1 As Integer
            Dim SD1, SDD, SW As Integer

            ' The quantity is read as "hh:mm" from characters 1-2 and 4-5 and converted to
            ' minutes. For example, "01:30" over 2.5 ha gives HM1 90, SW 225, SDD 45 and SD1 3,
            ' shown as "03:45". SW is an Integer, so the product is rounded to a whole minute.
            H1 = Val(Mid(TextEnrQteHa.Text, 1, 2))
            MM1 = Val(Mid(TextEnrQteHa.Text, 4, 2))
            HM1 = H1 * 60 + MM1
            SW = HM1 * Val(TextEnrHa.Text)
            SDD = SW Mod 60
            SD1 = (SW - SDD) / 60
            TextEnrQteTot.Text = Format(SD1, "00") + ":" + Format(SDD, "00")
        ElseIf Histo >= 30 And Histo < 50 Then
            'Irrigation
            If Val(TextEnrQteHa.Text) = 0 Then
                TextEnrQteHa.Text = "01.00"
            End If
            TextEnrQteHa.Text = Replace(TextEnrQteHa.Text, ",", ".")
            TextEnrQteTot.Text = Format(Val(TextEnrQteHa.Text) * Val(TextEnrHa.Text), "####0.00")
            TextEnrQteTot.Text = Replace(TextEnrQteTot.Text, ",", ".")


        ElseIf Histo >= 10 And Histo < 20 Then
            'Semis et plantation
            PanelEnrSem.Visible = True
            PanelEnrSem.BringToFront()
            ' Sowing reads the columns differently. Column 1 labels the button, column 2 fills the
            ' crop and column 3 the variety. Columns 5 to 7 fill the three TextEnrSemD boxes.
            ButtonAnnulEnrProd.Text = Trim(ListProduit.Items(ix).SubItems(1).Text)
            TextEnrCulture.Text = Trim(ListProduit.Items(ix).SubItems(2).Text)
            TextEnrVariété.Text = Trim(ListProduit.Items(ix).SubItems(3).Text)
            TextEnrSemQteHa.Text = Trim(ListProduit.Items(ix).SubItems(4).Text)
            ' This applies the same zero default and comma-to-dot conversion as irrigation, to the
            ' sowing quantity.
            If Val(TextEnrSemQteHa.Text) = 0 Then
                TextEnrSemQteHa.Text = "01.00"
            End If
            TextEnrSemQteHa.Text = Replace(TextEnrSemQteHa.Text, ",", ".")
            TextEnrSemQteTot.Text = Format(Val(TextEnrSemQteHa.Text) * Val(TextEnrHa.Text), "####0.00")
            TextEnrSemQteTot.Text = Replace(TextEnrSemQteTot.Text, ",", ".")

            TextEnrSemDHa.Text = Trim(ListProduit.Items(ix).SubItems(5).Text)

            TextEnrSemDm2.Text = Trim(ListProduit.Items(ix).SubItems(6).Text)

            TextEnrSemDml.Text = Trim(ListProduit.Items(ix).SubItems(7).Text)

            TextEnrSemObs.Text = ""

        ElseIf Histo >= 20 And Histo < 30 Then
            'Engrais
            PanelEnrNPK.Visible = True
            PanelEnrNPK.BringToFront()
            ' Only the product's base N, P and K values are kept, in shared fields. The N, P and K
            ' text boxes were cleared above and are still empty at this point.
            BaseN = Val(ListProduit.Items(ix).SubItems(5).Text)
            BaseP = Val(ListProduit.Items(ix).SubItems(6).Text)
            BaseK = Val(ListProduit.Items(ix).SubItems(7).Text)
        End If

        ' Every selection that gets this far ends by loading the observations from column 8,
        ' enabling LeSIP and raising PanelEnr. An error anywhere above skips these steps.
        TextEnrObs.Text = ListProduit.Items(ix).SubItems(8).Text
        LeSIP.Enabled = True
        PanelEnr.Visible = True
        PanelEnr.BringToFront()
L0:
        Exit Sub
L1:
        Resume L0
    End Sub

    Private Sub ButtonAnnulListeProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAnnulListeProd.Click
        PanelListe.Visible = False
    End Sub

    ''' <summary>
    ''' Each consultation menu sets Histo to a 2xx code when MenuConsRecents is checked and to the
    ''' matching 1xx code otherwise. It then names the category in Consult before calling
    ''' Consultations; here the codes are 201 and 101.
    ''' </summary>
    Private Sub MenuConsInter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuConsInter.Click
        Affichages()
        If MenuConsRecents.Checked = True Then
            Histo = 201
        Else
            Histo = 101
        End If
        Consult = "Inter"
        Consultations()
    End Sub

    Private Sub MenuConsSemPlant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsSemPlant.Click
        Affichages()
        If MenuConsRecents.Checked = True Then
            Histo = 211
        Else
            Histo = 111
        End If
        Consult = "Semis"
        Consultations()
    End Sub

    Private Sub MenuConsEngrais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsEngrais.Click
        Affichages()
        If MenuConsRecents.Checked = True Then
            Histo = 221
        Else
            Histo = 121
        End If
        Consult = "Engrais"
        Consultations()
    End Sub

    Private Sub MenuConsInsect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsInsect.Click
        Affichages()
        If MenuConsRecents.Checked = True Then
            Histo = 233
        Else
            Histo = 133
        End If
        Consult = "Insecticides"
        Consultations()
    End Sub

    Private Sub MenuConsFongi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsFongi.Click
        Affichages()
        If MenuConsRecents.Checked = True Then
            Histo = 231
        Else
            Histo = 131
        End If
        Consult = "Fongicides"
        Consultations()
    End Sub

    Private Sub MenuConsDivers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsDivers.Click
        ' Unlike the other category menus, this one sets 234 or 134 without calling Affichages
        ' first.
        If MenuConsRecents.Checked = True Then
            Histo = 234
        Else
            Histo = 134
        End If
        Consult = "Divers"
        Consultations()
    End Sub

    Private Sub MenuConsIrrig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsIrrig.Click
        Affichages()
        If MenuConsRecents.Checked = True Then
            Histo = 241
        Else
            Histo = 141
        End If
        Consult = "Irrigation"
        Consultations()
    End Sub

    Private Sub MenuConsRecolte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsRecolte.Click
        Affichages()
        If MenuConsRecents.Checked = True Then
            Histo = 251
        Else
            Histo = 151
        End If
        Consult = "Recolte"
        Consultations()
    End Sub

    Private Sub MenuConsHistoGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsHistoGen.Click
        Affichages()
        ' The wait cursor is shown only around this full-history load.
        Cursor.Current = Cursors.WaitCursor
        Consult = ""
        ' Histo 0 with an empty Consult requests the general history. Unchecking MenuConsRecents
        ' makes later category menus pick their 1xx codes.
        Histo = 0
        MenuConsRecents.Checked = False
        MenuConsHistoGen.Checked = True
        Consultations()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MenuConsRecents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConsRecents.Click
        Affichages()
        Consult = ""
        ' Histo 200 with an empty Consult requests the recent entries. Checking MenuConsRecents
        ' makes later category menus pick their 2xx codes.
        Histo = 200
        MenuConsHistoGen.Checked = False
        MenuConsRecents.Checked = True
        Consultations()
    End Sub

    Private Sub ListHisto_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListHisto.ColumnClick
        Affichages()
    End Sub
End Class
