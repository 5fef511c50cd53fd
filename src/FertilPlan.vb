''' <summary>
''' Lists the lines of the current parcels' fertilisation plan; the chosen line fills Accueil's
''' fertiliser entry panel, where OK records it as an Engrais application.
''' </summary>
Public Class FertilPlan

    Private Sub FertilPlan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any read error leaves the list as it stands.
        On Error Resume Next
        Dim NoPlan As Integer = 0
        Dim I_Parc As Integer
        ' The caller has refused parcels with different plans, so the first plan found is theirs.
        For I_Parc = 0 To Accueil.ListCourParc.Items.Count - 1
            If NoPlan = 0 Then NoPlan = Val(Accueil.ListCourParc.Items(I_Parc).SubItems(9).Text)
        Next I_Parc

        Dim Fichier As New IO.StreamReader("My Documents\PelleTro\Prop\PropEngraisPlans.txt", System.Text.Encoding.Default)
        Dim Texte As String = Trim(Fichier.ReadToEnd())
        Fichier.Close()
        Texte = Mid(Texte, 2, Len(Texte) - 2)

        Dim i, C As Integer
        Dim item As ListViewItem
        For i = 1 To Len(Texte)
            If Asc(Mid(Texte, i, 1)) = 13 Then
                ' Each record is the 121 characters before its carriage return: plan (5), code (3),
                ' product (40), quantity per ha (11), N, P and K per ha (5 each) and observation
                ' (40), with one separator between fields.
                C = i - 121
                If Val(Mid(Texte, C, 5)) <> NoPlan Then Continue For
                item = New ListViewItem
                item.Text = Mid(Texte, C + 6, 3)
                item.SubItems.Add(Trim(Mid(Texte, C + 10, 40)))
                item.SubItems.Add(Replace(Trim(Mid(Texte, C + 51, 11)), ",", "."))
                item.SubItems.Add(Trim(Mid(Texte, C + 63, 5)))
                item.SubItems.Add(Trim(Mid(Texte, C + 69, 5)))
                item.SubItems.Add(Trim(Mid(Texte, C + 75, 5)))
                item.SubItems.Add(Trim(Mid(Texte, C + 81, 40)))
                ListPlan.Items.Add(item)
            End If
        Next i
    End Sub

    Private Sub ListPlan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListPlan.SelectedIndexChanged
        If ListPlan.SelectedIndices.Count = 0 Then Exit Sub
        Dim Ligne As ListViewItem = ListPlan.SelectedItems(0)
        Dim Produit As String = Ligne.SubItems(1).Text
        Dim Organique As Boolean = False
        Dim Prefixe As String
        ' Organic products are spread on the PAC area, all others on the cadastral area.
        For Each Prefixe In New String() {"Bovins", "Ovins, Caprins", "Equins", "Porcins", "Volailles", "Autres animaux", "Autres amendements organiques"}
            If Produit.StartsWith(Prefixe) Then Organique = True
        Next
        With Accueil
            If Organique Then
                .TextEnrHa.Text = .TextTotSAUE.Text
            Else
                .TextEnrHa.Text = .TextTotSAU.Text
            End If
            .TextEnrHa.Enabled = (.ListCourParc.Items.Count = 1)
            .TextEnrNoProd.Text = Ligne.Text
            .ButtonAnnulEnrProd.Text = Produit
            .TextEnrQteHa.Text = Ligne.SubItems(2).Text
            .TextEnrQteTot.Text = Replace(Format(Val(Ligne.SubItems(2).Text) * Val(.TextEnrHa.Text), "####0.00"), ",", ".")
            .TextEnrN.Text = Ligne.SubItems(3).Text
            .TextEnrP.Text = Ligne.SubItems(4).Text
            .TextEnrK.Text = Ligne.SubItems(5).Text
            .TextEnrObs.Text = Ligne.SubItems(6).Text
            .PanelEnrNPK.Visible = True
            .PanelEnrNPK.BringToFront()
            .LeSIP.Enabled = True
            .PanelEnr.Visible = True
            .PanelEnr.BringToFront()
        End With
        Me.Close()
    End Sub

End Class
