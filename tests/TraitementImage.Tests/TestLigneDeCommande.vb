Imports System.Drawing.Imaging

''' <summary>
''' TraitementImage.exe travail.xml charge, exécute et se ferme ; un plug-in pris
''' dans une DLL à côté du programme
''' </summary>
Public Class TestLigneDeCommande

    ''' <summary>
    ''' Two red PNGs go through Change color and then Change directory; each must come out blue in
    ''' the sortie subfolder, and the program must exit on its own.
    ''' </summary>
    <Fact>
    Public Sub TravailExecuteEtFerme()
        Dim tDossier As String = NouveauDossier()
        Image(IO.Path.Combine(tDossier, "a.png"), Color.Red, ImageFormat.Png)
        Image(IO.Path.Combine(tDossier, "b.png"), Color.Red, ImageFormat.Png)
        ' Rouge opaque vers bleu opaque, puis le dossier "sortie"
        Assert.True(Lancer(TestFichierTravail.Travail(tDossier, "NHTraitementImgLot", "1.00", "operations",
                           "<item nom=""Change color"" nomoperation=""Bleu"">//8AAP8AAP8=</item><item nom=""Change directory"" nomoperation=""Sortie"">AXNvcnRpZQ==</item>",
                           "<item nom=""" & tDossier & """ />")))
        For Each tNom As String In {"a.png", "b.png"}
            Assert.Equal(Color.Blue.ToArgb, Pixel(IO.Path.Combine(tDossier, "sortie", tNom)))
        Next
    End Sub

    ''' <summary>
    ''' The only listed file does not exist; the test checks that the program still exits by itself.
    ''' </summary>
    <Fact>
    Public Sub TravailSansFichierFermeAussi()
        Dim tDossier As String = NouveauDossier()
        Assert.True(Lancer(TestFichierTravail.Travail(tDossier, "NHTraitementImgLot", "1.00", "operations",
                           "<item nom=""Change filename"" nomoperation=""Sans"">Ag==</item>",
                           "<item nom=""" & IO.Path.Combine(tDossier, "disparu.png") & """ />")))
    End Sub

    <Fact>
    Public Sub PlugInExterneTrouveEtExecute()
        Dim tDossier As String = NouveauDossier()
        Image(IO.Path.Combine(tDossier, "a.png"), Color.Red, ImageFormat.Png)
        ' The external plug-in's item has no options text, and its name is read from a
        ' PlugInExterne instance so the XML follows the class.
        Assert.True(Lancer(TestFichierTravail.Travail(tDossier, "NHTraitementImgLot", "1.00", "operations",
                           "<item nom=""" & New PlugInExterne().Name & """ nomoperation=""Vert"" /><item nom=""Change directory"" nomoperation=""Sortie"">AXNvcnRpZQ==</item>",
                           "<item nom=""" & IO.Path.Combine(tDossier, "a.png") & """ />")))
        Assert.Equal(Color.Lime.ToArgb, Pixel(IO.Path.Combine(tDossier, "sortie", "a.png")))
    End Sub

    ''' <summary>
    ''' Lance le programme sur un fichier de travail ; True s'il se ferme seul
    ''' </summary>
    Private Function Lancer(pTravail As String) As Boolean
        ' The executable is started through mono with both paths in quotes so spaces survive;
        ' UseShellExecute False starts it directly rather than through the shell.
        Dim tInfo As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TraitementImage.exe") & """ """ & pTravail & """") With {.UseShellExecute = False}
        Using tProcess As Process = Process.Start(tInfo)
            ' Waits up to 60000 ms (60 s). Only exiting counts; the exit code is not checked. Past
            ' the limit the process is killed so it does not outlive the test.
            If tProcess.WaitForExit(60000) Then Return True
            tProcess.Kill()
            Return False
        End Using
    End Function
End Class
