Imports TraitementImage.PlugIn

''' <summary>
''' Choix d'un plug-in, réglage d'une opération, liste des opérations, liste des fichiers
''' </summary>
Public Class TestOperations

    ''' <summary>
    ''' Opens FrmAddPlugIn modally through the project's default form instance, whose ShowDialog
    ''' here returns the chosen IPlugIn.
    ''' </summary>
    <Fact>
    Public Sub ChoixDuPlugInAvecRafraichir()
        Dim tChoix As IPlugIn = Nothing, tNombre As Integer, tType As String = "", tDescr As String = ""
        Using tPrinc As New FrmPrinc
            tPrinc.Show()
            Dialoguer(Sub() tChoix = TraitementImage.My.MyProject.Forms.FrmAddPlugIn.ShowDialog(tPrinc),
                      Sub(f)
                          Dim tFrm = DirectCast(f, FrmAddPlugIn)
                          ' Counted before Refresh, so 7 is the list as first shown.
                          tNombre = tFrm.LstPlugIn.Items.Count
                          tFrm.CmdRefresh.PerformClick()
                          ' Selecting after Refresh picks the instance now held by the registry,
                          ' which is what Assert.Same compares with the returned choice.
                          tFrm.LstPlugIn.SelectedItem = Plug("Change filename")
                          ' TxtType and TxtDescr follow the selection, so they are read only after
                          ' it.
                          tType = tFrm.TxtType.Text
                          tDescr = tFrm.TxtDescr.Text
                          tFrm.CmdOK.PerformClick()
                      End Sub)
        End Using
        Assert.Equal(7, tNombre)
        Assert.Equal("Plugin de changement de nom de fichier", tType)
        Assert.Equal("modifie le nom du fichier", tDescr)
        ' Rafraichir a relu les plug-ins : le choix est l'instance actuelle du registre
        Assert.Same(Plug("Change filename"), tChoix)
    End Sub

    ''' <summary>
    ''' The operation starts with options {2}, meaning remove extension. The first dialog changes
    ''' settings and then cancels, so options and name must stay unchanged; the second validates, so
    ''' both must be updated.
    ''' </summary>
    <Fact>
    Public Sub ReglageValiderResetAnnuler()
        Dim tOp As New ClsPlugIn(Plug("Change filename"), New Byte() {2}, "Change filename")
        Dim tEtats As New List(Of Boolean), tResultat As DialogResult
        Using tFrm As New FrmPropPlug
            tFrm.Init(tOp, New List(Of ClsPlugIn), New List(Of String))
            Dialoguer(Sub() tResultat = tFrm.ShowDialog(),
                      Sub(f)
                          Dim tCtl = DirectCast(tFrm.PanOptPlug.Controls(0), PlugChangeFileNameCtl)
                          tCtl.OptAddExt.Checked = True
                          tCtl.TxtExt.Text = ""
                          ' OK is updated asynchronously, so its state is polled for up to 5 s
                          ' rather than read at once.
                          tEtats.Add(Attendre(Function() Not tFrm.CmdOK.Enabled, 5))
                          ' Reset brings the control back to the operation's stored options {2},
                          ' so the remove option must be checked again.
                          tFrm.CmdReset.PerformClick()
                          tEtats.Add(tCtl.OptRmvExt.Checked)
                          tCtl.OptAddExt.Checked = True
                          tCtl.TxtExt.Text = "jpg"
                          tFrm.TxtPlugName.Text = "Ajout jpg"
                          tEtats.Add(Attendre(Function() tFrm.CmdOK.Enabled, 5))
                          tFrm.CmdCancel.PerformClick()
                      End Sub)
        End Using
        Assert.Equal({True, True, True}, tEtats)
        Assert.Equal(DialogResult.Cancel, tResultat)
        Assert.Equal(New Byte() {2}, tOp.Options)
        Assert.Equal("Change filename", tOp.Name)

        Using tFrm As New FrmPropPlug
            tFrm.Init(tOp, New List(Of ClsPlugIn), New List(Of String))
            Dialoguer(Sub() tResultat = tFrm.ShowDialog(),
                      Sub(f)
                          tFrm.TxtPlugName.Text = "Ajout jpg"
                          Valider(Of PlugChangeFileNameCtl)(tFrm, Sub(c)
                                                                     c.OptAddExt.Checked = True
                                                                     c.TxtExt.Text = "jpg"
                                                                 End Sub)
                      End Sub)
        End Using
        Assert.Equal(DialogResult.OK, tResultat)
        ' Worked value: add extension "jpg" is saved as flag 1 followed by the character codes
        ' 106, 112 and 103.
        Assert.Equal(New Byte() {1, AscW("j"c), AscW("p"c), AscW("g"c)}, tOp.Options)
        Assert.Equal("Ajout jpg", tOp.Name)
    End Sub

    ''' <summary>
    ''' Covers the operation list: add two operations, cancel a third, move rows, rename one and
    ''' delete one.
    ''' </summary>
    <Fact>
    Public Sub AjouterModifierDeplacerSupprimer()
        Using tFrm As New FrmPrinc
            tFrm.Show()
            Ajouter(Of PlugChangeFileNameCtl)(tFrm, "Change filename", Sub(c) c.OptRmvExt.Checked = True)
            Ajouter(Of PlugChangeDirectoryCtl)(tFrm, "Change directory", Sub(c) c.TxtPath.Text = "sortie")
            ' Annuler dans la fenêtre des options n'ajoute rien
            Dialoguer(AddressOf tFrm.CmdAddPlug.PerformClick, Choisir("ImageResize"), Sub(f) DirectCast(f, FrmPropPlug).CmdCancel.PerformClick())
            ' Column 0 holds the operation name and column 1 the plug-in's description of its
            ' options; the cancelled ImageResize added no row.
            Assert.Equal({"Change filename", "Change directory"}, Lignes(tFrm, 0))
            Assert.Equal({"Retirer l'extension", "Ajout du dossier : sortie"}, Lignes(tFrm, 1))

            tFrm.LVPlugIn.Items(1).Selected = True
            ' Moving up swaps the rows, and the ClsPlugIn in Tag moves with its row; the moved row
            ' stays selected, which is what lets CmdMoveDown act on it next.
            tFrm.CmdMoveUp.PerformClick()
            Assert.Equal({"Change directory", "Change filename"}, Lignes(tFrm, 0))
            Assert.Equal("Change directory", DirectCast(tFrm.LVPlugIn.Items(0).Tag, ClsPlugIn).PlugIn.Name)
            Assert.True(tFrm.LVPlugIn.Items(0).Selected)
            tFrm.CmdMoveDown.PerformClick()
            Assert.Equal({"Change filename", "Change directory"}, Lignes(tFrm, 0))

            tFrm.LVPlugIn.Items(1).Selected = True
            ' Modifying the selected row must update both its name and its description from the
            ' new options.
            Dialoguer(AddressOf tFrm.CmdModifyPlug.PerformClick,
                      Sub(f)
                          DirectCast(f, FrmPropPlug).TxtPlugName.Text = "Vers res"
                          Valider(Of PlugChangeDirectoryCtl)(DirectCast(f, FrmPropPlug), Sub(c) c.TxtPath.Text = "res")
                      End Sub)
            Assert.Equal({"Change filename", "Vers res"}, Lignes(tFrm, 0))
            Assert.Equal("Ajout du dossier : res", tFrm.LVPlugIn.Items(1).SubItems(1).Text)

            tFrm.LVPlugIn.Items(0).Selected = True
            ' Delete asks for confirmation; answering Yes removes the first row.
            Dialoguer(AddressOf tFrm.CmdDelPlug.PerformClick, Sub(f) f.DialogResult = DialogResult.Yes)
            Assert.Equal({"Vers res"}, Lignes(tFrm, 0))
        End Using
    End Sub

    ''' <summary>
    ''' A file and then a folder are added; removing the selected first entry must leave only the
    ''' folder.
    ''' </summary>
    <Fact>
    Public Sub AjouterEtRetirerFichiersEtDossier()
        Dim tDossier As String = NouveauDossier()
        Dim tFichier As String = Image(IO.Path.Combine(tDossier, "a.png"), Color.Red, Imaging.ImageFormat.Png)
        Using tFrm As New FrmPrinc
            tFrm.Show()
            Dialoguer(AddressOf tFrm.CmdAddFile.PerformClick, Saisir(tFichier))
            Dialogue(Of FolderBrowserDialog)(tFrm, "DiagDir").SelectedPath = tDossier
            Dialoguer(AddressOf tFrm.CmdAddDir.PerformClick, AddressOf Accepter)
            Assert.Equal({tFichier, tDossier}, tFrm.LstFile.Items.Cast(Of String))

            tFrm.LstFile.SetSelected(0, True)
            tFrm.CmdRmvFile.PerformClick()
            Assert.Equal({tDossier}, tFrm.LstFile.Items.Cast(Of String))
        End Using
    End Sub

    ''' <summary>
    ''' The text of one column for every row, from top to bottom.
    ''' </summary>
    Private Function Lignes(pFrm As FrmPrinc, pColonne As Integer) As String()
        Return (From tItem As ListViewItem In pFrm.LVPlugIn.Items Select tItem.SubItems(pColonne).Text).ToArray
    End Function
End Class
