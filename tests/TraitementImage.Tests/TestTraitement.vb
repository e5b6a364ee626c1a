Imports System.Drawing.Imaging

''' <summary>
''' Lancer la chaîne sur les fichiers, puis l'arrêter en cours
''' </summary>
Public Class TestTraitement

    <Fact>
    Public Sub ChaineAppliqueeAChaqueImageDuDossier()
        ' Each test gets its own new folder, so the output and file-count checks only see files
        ' created here.
        Dim tDossier As String = NouveauDossier()
        Image(IO.Path.Combine(tDossier, "a.png"), Color.Red, ImageFormat.Png)
        Image(IO.Path.Combine(tDossier, "b.bmp"), Color.Red, ImageFormat.Bmp)
        ' A non-image file in the folder must be skipped: the assertion on the output folder
        ' expects exactly two files.
        IO.File.WriteAllText(IO.Path.Combine(tDossier, "notes.txt"), "")
        Using tFrm As New FrmPrinc
            tFrm.Show()
            Ajouter(Of PlugChangeColorCtl)(tFrm, "Change color", AddressOf RougeVersBleu)
            ' Add extension rather than replace it, so "a.png" becomes "a.png.bmp" in the expected
            ' output names.
            Ajouter(Of PlugChangeFileNameCtl)(tFrm, "Change filename", Sub(c)
                                                                           c.OptAddExt.Checked = True
                                                                           c.TxtExt.Text = "bmp"
                                                                       End Sub)
            ' A relative path puts the results in a "sortie" subfolder of the source folder, which
            ' is where the assertions look.
            Ajouter(Of PlugChangeDirectoryCtl)(tFrm, "Change directory", Sub(c) c.TxtPath.Text = "sortie")
            Ajouter(Of PlugChangeTypeDocumentCtl)(tFrm, "Change file type", Sub(c) c.LstFormat.SelectedItem = ImageFormat.Bmp)
            ' The dialog's path is set before the button click that shows it, so Accepter only has
            ' to confirm it.
            Dialogue(Of FolderBrowserDialog)(tFrm, "DiagDir").SelectedPath = tDossier
            Dialoguer(AddressOf tFrm.CmdAddDir.PerformClick, AddressOf Accepter)

            ' The thread-registry count is taken before starting so the run can be checked to
            ' return to exactly this baseline.
            Dim tThreads As Integer = ClsBaseThread.GetObjects(Nothing).Count
            tFrm.CmdStart.PerformClick()
            ' Stop is enabled only while the chain runs; waiting for it to turn off again marks
            ' the end of processing.
            Assert.True(tFrm.CmdStop.Enabled)
            Assert.True(Attendre(Function() Not tFrm.CmdStop.Enabled))
            ' Chaque thread quitte le registre, même celui des événements, arrêté par Abort
            Assert.True(Attendre(Function() ClsBaseThread.GetObjects(Nothing).Count = tThreads))
        End Using

        Dim tSortie As String = IO.Path.Combine(tDossier, "sortie")
        Assert.Equal({"a.png.bmp", "b.bmp.bmp"}, From tF In IO.Directory.GetFiles(tSortie) Order By tF Select IO.Path.GetFileName(tF))
        For Each tF As String In IO.Directory.GetFiles(tSortie)
            Assert.Equal(Color.Blue.ToArgb, Pixel(tF))
            ' A BMP file starts with the bytes "BM", so a leading "B" shows the format was really
            ' changed, not just the name.
            Assert.Equal(AscW("B"c), IO.File.ReadAllBytes(tF)(0))
        Next
        ' The source image stays red: the chain writes new files and never overwrites its inputs.
        Assert.Equal(Color.Red.ToArgb, Pixel(IO.Path.Combine(tDossier, "a.png")))
    End Sub

    <Fact>
    Public Sub ArretLaisseLesFichiersNonTraites()
        Dim tDossier As String = NouveauDossier()
        For Each tNom As String In {"a", "b", "c"}
            ' Large 400 by 400 images make each file slow enough for Stop to land before the last
            ' ones start.
            Image(IO.Path.Combine(tDossier, tNom & ".png"), Color.Red, ImageFormat.Png, 400, 400)
        Next
        Using tFrm As New FrmPrinc
            tFrm.Show()
            Ajouter(Of PlugChangeColorCtl)(tFrm, "Change color", AddressOf RougeVersBleu)
            Dialogue(Of FolderBrowserDialog)(tFrm, "DiagDir").SelectedPath = tDossier
            Dialoguer(AddressOf tFrm.CmdAddDir.PerformClick, AddressOf Accepter)

            tFrm.CmdStart.PerformClick()
            ' Stop is clicked only once the progress bar shows at least one file done.
            Assert.True(Attendre(Function() tFrm.PBFiles.Value >= 1))
            tFrm.CmdStop.PerformClick()
            Assert.True(Attendre(Function() Not tFrm.CmdStop.Enabled))
        End Using
        ' Les deux fichiers jamais commencés restent rouges
        Assert.True((From tF In IO.Directory.GetFiles(tDossier) Where Pixel(tF) = Color.Red.ToArgb).Count >= 2)
    End Sub
End Class
