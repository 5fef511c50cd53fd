' Stand-in for the device's browser (iexplore.exe), which this host lacks: it says, on its output
' and in iexplore.log of the working folder, the page it was given and that page's title.
Module Iexplore
    Sub Main(ByVal args As String())
        Dim Page As String = String.Join(" ", args)
        Dim Texte As String = System.IO.File.ReadAllText(Page.Replace("\", "/"))
        Dim Debut As Integer = Texte.IndexOf("<title>") + 7
        Dim Titre As String = Texte.Substring(Debut, Texte.IndexOf("</title>") - Debut)
        Dim Message As String = "Page : " & Page & " - " & Titre
        Console.WriteLine(Message)
        System.IO.File.AppendAllText("iexplore.log", Message & Environment.NewLine)
    End Sub
End Module
