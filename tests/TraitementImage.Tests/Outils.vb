Imports TraitementImage.PlugIn

''' <summary>
''' Aides communes aux tests : fenêtres modales, attente, images et opérations
''' </summary>
Friend Module Outils

    ''' <summary>
    ''' Lance pDeclencher en répondant aux fenêtres modales qu'il ouvre, une réponse par fenêtre dans
    ''' l'ordre ; une réponse en échec annule les fenêtres suivantes, puis son erreur est relancée
    ''' </summary>
    Friend Sub Dialoguer(pDeclencher As Action, ParamArray pReponses() As Action(Of Form))
        Dim tReste As New Queue(Of Action(Of Form))(pReponses)
        Dim tDerniere As Form = Nothing, tErreur As Exception = Nothing
        Dim tTimer As New Timer With {.Interval = 100}
        AddHandler tTimer.Tick, Sub()
                                    For Each tFrm As Form In Application.OpenForms
                                        If tFrm.Modal AndAlso tFrm.Visible AndAlso tFrm IsNot tDerniere Then
                                            tDerniere = tFrm
                                            Try
                                                If tErreur IsNot Nothing OrElse tReste.Count = 0 Then Throw If(tErreur, New Exception("Fenêtre inattendue : " & tFrm.Text))
                                                tReste.Dequeue()(tFrm)
                                            Catch ex As Exception
                                                tErreur = ex
                                                tFrm.DialogResult = DialogResult.Cancel
                                            End Try
                                            Exit For
                                        End If
                                    Next
                                End Sub
        tTimer.Start()
        Try
            pDeclencher()
        Finally
            tTimer.Dispose()
        End Try
        If tErreur IsNot Nothing Then Throw New Exception("Réponse en échec", tErreur)
        Assert.Empty(tReste)
    End Sub

    ''' <summary>
    ''' Valide une boîte de dialogue par son bouton par défaut
    ''' </summary>
    Friend Sub Accepter(pFrm As Form)
        DirectCast(pFrm.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Tape un chemin dans le champ actif d'une boîte de fichier, puis la valide
    ''' </summary>
    Friend Function Saisir(pChemin As String) As Action(Of Form)
        Return Sub(f)
                   f.ActiveControl.Text = pChemin
                   Accepter(f)
               End Sub
    End Function

    ''' <summary>
    ''' Boîte de dialogue privée de la fenêtre, pour lui donner d'avance le choix de l'utilisateur
    ''' </summary>
    Friend Function Dialogue(Of T)(pFrm As Form, pNom As String) As T
        Return DirectCast(pFrm.GetType.GetProperty(pNom, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pFrm), T)
    End Function

    ''' <summary>
    ''' Fait tourner les messages jusqu'à ce que pCondition soit vraie, False après pSecondes
    ''' </summary>
    Friend Function Attendre(pCondition As Func(Of Boolean), Optional pSecondes As Double = 30) As Boolean
        Dim tFin As Date = Date.Now.AddSeconds(pSecondes)
        While Not pCondition()
            If Date.Now > tFin Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    Friend Function NouveauDossier() As String
        Dim tDossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "ti_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(tDossier)
        Return tDossier
    End Function

    ''' <summary>
    ''' Enregistre une image unie en couleurs vraies
    ''' </summary>
    Friend Function Image(pFichier As String, pCouleur As Color, pFormat As Imaging.ImageFormat, Optional pLargeur As Integer = 4, Optional pHauteur As Integer = 3) As String
        Using tBmp As New Bitmap(pLargeur, pHauteur, Imaging.PixelFormat.Format24bppRgb)
            Using tG As Graphics = Graphics.FromImage(tBmp)
                tG.Clear(pCouleur)
            End Using
            tBmp.Save(pFichier, pFormat)
        End Using
        Return pFichier
    End Function

    Friend Function Pixel(pFichier As String, Optional pX As Integer = 0, Optional pY As Integer = 0) As Integer
        Using tBmp As New Bitmap(pFichier)
            Return tBmp.GetPixel(pX, pY).ToArgb
        End Using
    End Function

    Friend Function Plug(pNom As String) As IPlugIn
        Return ClsPlugIns.PlugIns.Item(pNom)
    End Function

    ''' <summary>
    ''' Options prises dans le contrôle du plug-in, chargé dans une fenêtre comme le fait FrmPropPlug
    ''' </summary>
    Friend Function Options(Of T As CtlOption)(pNom As String, pRegler As Action(Of T)) As Byte()
        Using tFrm As New Form, tCtl As CtlOption = Plug(pNom).GetOptControl()
            tFrm.Controls.Add(tCtl)
            tFrm.Show()
            pRegler(DirectCast(tCtl, T))
            Return tCtl.Options
        End Using
    End Function

    ''' <summary>
    ''' Règle Change color : rouge opaque vers bleu opaque
    ''' </summary>
    Friend Sub RougeVersBleu(pCtl As PlugChangeColorCtl)
        pCtl.UDSrcGreen.Value = 0
        pCtl.UDSrcBlue.Value = 0
        pCtl.UDDestRed.Value = 0
        pCtl.UDDestGreen.Value = 0
    End Sub

    ''' <summary>
    ''' Ajoute une opération par CmdAddPlug : choix du plug-in, réglage de son contrôle, puis Valider
    ''' </summary>
    Friend Sub Ajouter(Of T As CtlOption)(pFrm As FrmPrinc, pNom As String, pRegler As Action(Of T))
        Dialoguer(AddressOf pFrm.CmdAddPlug.PerformClick, Choisir(pNom), Sub(f) Valider(DirectCast(f, FrmPropPlug), pRegler))
    End Sub

    ''' <summary>
    ''' Choisit un plug-in dans FrmAddPlugIn
    ''' </summary>
    Friend Function Choisir(pNom As String) As Action(Of Form)
        Return Sub(f)
                   DirectCast(f, FrmAddPlugIn).LstPlugIn.SelectedItem = Plug(pNom)
                   DirectCast(f, FrmAddPlugIn).CmdOK.PerformClick()
               End Sub
    End Function

    Friend Sub Valider(Of T As CtlOption)(pFrm As FrmPropPlug, pRegler As Action(Of T))
        pRegler(DirectCast(pFrm.PanOptPlug.Controls(0), T))
        ' TValidate met Valider à jour en quelques dixièmes de seconde
        Attendre(Function() False, 0.5)
        Assert.True(pFrm.CmdOK.Enabled, "Valider reste désactivé")
        pFrm.CmdOK.PerformClick()
    End Sub
End Module
