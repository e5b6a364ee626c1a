''' <summary>
''' Enregistrer la chaîne et les fichiers, les recharger, et les règles du chargement
''' </summary>
Public Class TestFichierTravail

    ''' <summary>
    ''' Round trip through the interface: two operations and a folder are saved with CmdSave, then a
    ''' fresh FrmPrinc loads the file with CmdLoad and must rebuild the same names, descriptions,
    ''' options and file list.
    ''' </summary>
    <Fact>
    Public Sub EnregistrerPuisCharger()
        Dim tDossier As String = NouveauDossier()
        Dim tTravail As String = IO.Path.Combine(tDossier, "travail.xml")
        Using tFrm As New FrmPrinc
            tFrm.Show()
            Ajouter(Of PlugChangeFileNameCtl)(tFrm, "Change filename", Sub(c) c.OptRmvExt.Checked = True)
            Ajouter(Of PlugChangeDirectoryCtl)(tFrm, "Change directory", Sub(c) c.TxtPath.Text = "sortie")
            ' The folder dialog is private; setting its SelectedPath before CmdAddDir means
            ' Accepter only has to confirm it.
            Dialogue(Of FolderBrowserDialog)(tFrm, "DiagDir").SelectedPath = tDossier
            Dialoguer(AddressOf tFrm.CmdAddDir.PerformClick, AddressOf Accepter)
            Dialoguer(AddressOf tFrm.CmdSave.PerformClick, Saisir(tTravail))
        End Using

        Dim tDoc As New Xml.XmlDocument
        tDoc.Load(tTravail)
        Assert.Equal("NHTraitementImgLot", tDoc.DocumentElement.GetAttribute("type"))
        ' ChildNodes(0) is the first element under the root, and ChildNodes(1) is its second item,
        ' the Change directory operation; its inner text holds that operation's options as saved.
        Assert.Equal("AXNvcnRpZQ==", tDoc.DocumentElement.ChildNodes(0).ChildNodes(1).InnerText)

        Using tFrm As New FrmPrinc
            tFrm.Show()
            Dialoguer(AddressOf tFrm.CmdLoad.PerformClick, Saisir(tTravail))
            Assert.Equal({"Change filename", "Change directory"}, From tItem As ListViewItem In tFrm.LVPlugIn.Items Select tItem.Text)
            Assert.Equal("Ajout du dossier : sortie", tFrm.LVPlugIn.Items(1).SubItems(1).Text)
            ' Change filename set to remove the extension is stored as the single byte 2.
            Assert.Equal(New Byte() {2}, DirectCast(tFrm.LVPlugIn.Items(0).Tag, ClsPlugIn).Options)
            Assert.Equal({tDossier}, tFrm.LstFile.Items.Cast(Of String))
        End Using
    End Sub

    ''' <summary>
    ''' A good file is loaded first; every refused file afterwards must leave that file's operation
    ''' and folder in the lists.
    ''' </summary>
    <Fact>
    Public Sub ChargementRefuseTypeVersionEtBalise()
        Dim tDossier As String = NouveauDossier()
        Dim tBon As String = Travail(tDossier, "NHTraitementImgLot", "1.00", "operations", "<item nom=""Change filename"" nomoperation=""Sans"">Ag==</item>", "<item nom=""" & tDossier & """ />")
        Dim tAutre As String = "<item nom=""Change filename"" nomoperation=""Autre"">Ag==</item>"
        Using tFrm As New FrmPrinc
            tFrm.Show()
            Dialoguer(AddressOf tFrm.CmdLoad.PerformClick, Saisir(tBon))
            ' The five refused files, in order: another root type, version 1.01, a first tag other
            ' than operations, an extra <autre/> element after a valid operations block, and a
            ' comment node among the files. The last two carry an operation named Autre, so seeing
            ' Autre in the list would mean a partial load.
            For Each tMauvais As String In {Travail(tDossier, "Autre", "1.00", "operations", "", ""),
                                             Travail(tDossier, "NHTraitementImgLot", "1.01", "operations", "", ""),
                                             Travail(tDossier, "NHTraitementImgLot", "1.00", "fichiers", "", ""),
                                             Travail(tDossier, "NHTraitementImgLot", "1.00", "operations", tAutre & "</operations><autre/><operations>", ""),
                                             Travail(tDossier, "NHTraitementImgLot", "1.00", "operations", tAutre, "<!-- commentaire -->")}
                ' Le refus s'annonce par un message, et les listes déjà chargées restent, même
                ' quand les opérations du fichier refusé ont déjà été lues
                Dialoguer(AddressOf tFrm.CmdLoad.PerformClick, Saisir(tMauvais), Sub(f) f.DialogResult = DialogResult.OK)
                Assert.Equal({"Sans"}, From tItem As ListViewItem In tFrm.LVPlugIn.Items Select tItem.Text)
                Assert.Equal({tDossier}, tFrm.LstFile.Items.Cast(Of String))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Loading must skip an item whose plug-in name is not in the registry and a listed file that
    ''' does not exist, while keeping the valid entries.
    ''' </summary>
    <Fact>
    Public Sub ChargementIgnorePlugInInconnuEtFichierAbsent()
        Dim tDossier As String = NouveauDossier()
        Dim tFichier As String = Image(IO.Path.Combine(tDossier, "a.png"), Color.Red, Imaging.ImageFormat.Png)
        Dim tTravail As String = Travail(tDossier, "NHTraitementImgLot", "1.00", "operations",
                                         "<item nom=""Inconnu"" nomoperation=""X"">AQ==</item><item nom=""Change filename"" nomoperation=""Sans"">Ag==</item>",
                                         "<item nom=""" & IO.Path.Combine(tDossier, "absent.png") & """ /><item nom=""" & tFichier & """ />")
        Using tFrm As New FrmPrinc
            tFrm.Show()
            Dialoguer(AddressOf tFrm.CmdLoad.PerformClick, Saisir(tTravail))
            Assert.Equal({"Sans"}, From tItem As ListViewItem In tFrm.LVPlugIn.Items Select tItem.Text)
            Assert.Equal({tFichier}, tFrm.LstFile.Items.Cast(Of String))
        End Using
    End Sub

    ''' <summary>
    ''' Écrit un fichier de travail : racine, première balise, opérations et fichiers donnés
    ''' </summary>
    Friend Shared Function Travail(pDossier As String, pType As String, pVersion As String, pBalise As String, pOperations As String, pFichiers As String) As String
        ' A GUID file name lets one test write several work files into the same folder without
        ' collisions.
        Dim tFichier As String = IO.Path.Combine(pDossier, Guid.NewGuid.ToString("N") & ".xml")
        ' {2} is used for both the opening and the closing first tag, so pBalise "fichiers" gives
        ' <fichiers>…</fichiers> before the real <fichiers> block; pOperations and pFichiers go in
        ' unescaped, which is how callers insert extra markup.
        IO.File.WriteAllText(tFichier, String.Format("<traitement type=""{0}"" version=""{1}""><{2}>{3}</{2}><fichiers>{4}</fichiers></traitement>",
                                                     pType, pVersion, pBalise, pOperations, pFichiers))
        Return tFichier
    End Function
End Class
