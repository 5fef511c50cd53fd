' Stand-in for the mapping program (Program Files\PelleTroInst\Carto.exe), which this host lacks:
' it reads the campaign that the program wrote to EnCours\Campagne.txt of the working folder and
' says, on its output and in Carto.log beside it, which campaign it was started for.
Module Carto
    Sub Main(ByVal args As String())
        Dim Campagne As String = Trim(System.IO.File.ReadAllText("My Documents/PelleTro/EnCours/Campagne.txt"))
        Dim Message As String = "Cartographie : campagne " & Campagne & " (" & String.Join(" ", args) & ")"
        Console.WriteLine(Message)
        System.IO.File.AppendAllText("Carto.log", Message & Environment.NewLine)
    End Sub
End Module
