' Stand-in for the device's browser (iexplore.exe), which this host lacks: it says, on its output
' and in iexplore.log of the working folder, the page it was given and that page's title. Mono hands
' a started program its arguments split as a shell does, dropping the backslashes of a device path,
' so the page is looked for under the working folder with its folder names run together.
Module Iexplore
    Sub Main(ByVal args As String())
        Dim Page As String = String.Join(" ", args)
        Dim Fichier As String = Trouver(".", Page.Replace("\", ""))
        Dim Texte As String = System.IO.File.ReadAllText(Fichier)
        Dim Debut As Integer = Texte.IndexOf("<title>") + 7
        Dim Titre As String = Texte.Substring(Debut, Texte.IndexOf("</title>") - Debut)
        Dim Message As String = "Page : " & Page & " (" & Fichier & ") - " & Titre
        Console.WriteLine(Message)
        System.IO.File.AppendAllText("iexplore.log", Message & Environment.NewLine)
    End Sub

    ''' <summary>The file under Dossier whose path, without separators, is Reste.</summary>
    Private Function Trouver(ByVal Dossier As String, ByVal Reste As String) As String
        If System.IO.File.Exists(System.IO.Path.Combine(Dossier, Reste)) Then Return System.IO.Path.Combine(Dossier, Reste)
        For Each SousDossier In System.IO.Directory.GetDirectories(Dossier)
            Dim Nom As String = System.IO.Path.GetFileName(SousDossier)
            If Not Reste.StartsWith(Nom) Then Continue For
            Dim Trouve As String = Trouver(SousDossier, Reste.Substring(Nom.Length))
            If Trouve IsNot Nothing Then Return Trouve
        Next
        Return Nothing
    End Function
End Module
