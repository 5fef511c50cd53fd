Public Class DemarrageTests

    <Fact>
    Public Sub Job2_LeDemarrageLitLaCampagneEtLesParcellesEnCours()
        Using Appareil As New Appareil()
            Appareil.Ecrire("EnCours\Image.txt", "N|" & vbCrLf)
            Dim Accueil = Appareil.Accueil()
            Assert.Equal("2026", Accueil.TextCampagne.Text)
            Assert.Equal(2, Accueil.ListCourParc.Items.Count)
            Assert.Equal("00011", Accueil.ListCourParc.Items(0).Text)
            Assert.Equal("La Noue", Accueil.ListCourParc.Items(1).SubItems(3).Text)
            Assert.Equal("20.75", Accueil.TextTotSAU.Text)
            Assert.Equal("20.00", Accueil.TextTotSAUE.Text)
            Assert.True(Accueil.MenuEnr.Enabled)
        End Using
    End Sub

End Class
