<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TestDemarrage
    <Fact>
    Public Sub FenetrePrincipaleOuvreLeJournal()
        Dim tJournal As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TraitementImagesLots.log")
        IO.File.Delete(tJournal)
        Using tFrm As New TraitementImage.FrmPrinc
            tFrm.Show()
            Application.DoEvents()
            Assert.Equal("Traitement d'image en lot", tFrm.Text)
            Assert.Contains("Ouverture du journal", IO.File.ReadAllText(tJournal))
            tFrm.Close()
        End Using
    End Sub
End Class
