<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TestDemarrage
    <Fact>
    Public Sub FenetrePrincipaleOuvreLeJournal()
        ' The name must match the journal the main window opens; NHLog puts it in the program's
        ' folder as the name plus .log.
        Dim tJournal As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TraitementImagesLots.log")
        IO.File.Delete(tJournal)
        Using tFrm As New TraitementImage.FrmPrinc
            tFrm.Show()
            Application.DoEvents()
            Assert.Equal("Traitement d'image en lot", tFrm.Text)
            ' Une ligne datée dans le journal à côté du programme
            Assert.StartsWith(Date.Now.ToString("yyyy-MM-dd"), IO.File.ReadAllLines(tJournal)(0))
            tFrm.Close()
        End Using
    End Sub
End Class
