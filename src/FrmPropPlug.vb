Imports System.Drawing.Imaging
Imports System.Threading
Imports TraitementImage.PlugIn

''' <summary>
''' Dialog editing one step of the chain: the step's option control is placed in PanOptPlug, and the
''' preview runs the whole mLstOp chain on files from mLstFile in background threads.
''' </summary>
Friend Class FrmPropPlug

#Region "Attributs"
    Private mPlug As ClsPlugIn = Nothing
    Private WithEvents mCtlOption As CtlOption = Nothing

    Private mLstOp As List(Of ClsPlugIn)
    Private mLstFile As List(Of String)
    ''' <summary>
    ''' -1 means no file has been shown yet; otherwise an index into mLstFile.
    ''' </summary>
    Private mActFileIndex As Integer = -1
    ''' <summary>
    ''' Processed results keyed by file path, written by worker threads, so access goes through
    ''' SyncLock.
    ''' </summary>
    Private mLstImage As New Dictionary(Of String, ClsImage)
    ''' <summary>
    ''' One entry per file being computed, keyed by file path; the entry is removed by the worker
    ''' itself when it ends or fails.
    ''' </summary>
    Private mLstTh As New Dictionary(Of String, ClsDelegateThread(Of String))
#End Region

#Region "Méthodes"

    ''' <summary>
    ''' Must be called before the dialog is shown. If the plugin supplies no option control, the
    ''' dialog ends with Cancel.
    ''' </summary>
    Public Sub Init(ByVal pPlug As ClsPlugIn, _
                    ByVal pLstOp As List(Of ClsPlugIn), _
                    ByVal pLstFile As List(Of String))

        mPlug = pPlug
        mLstOp = pLstOp
        mLstFile = pLstFile

        'Obtenir le controle
        mCtlOption = mPlug.PlugIn.GetOptControl()

        If mCtlOption Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Else
            PanOptPlug.Controls.Add(mCtlOption)
            mCtlOption.Dock = DockStyle.Fill
            mCtlOption.Size = New Size(PanOptPlug.Width, PanOptPlug.Height - 1)

            'Charger les options
            TxtPlugName.Text = mPlug.Name
            mCtlOption.Options = mPlug.Options

            'Initialiser la fenetre
            Me.Size = Me.MinimumSize

            'Gestion du redimensionnement
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog

            ' With the preview hidden, TSize fits the window to the button row.
            PanPreview.Visible = False      'MAJ de la prévisualisation : pour l'instant décoché
            TSize.Enabled = True            'Auto-dimensionnement de la fenetre

            'Réinitialiser le fond du PictureBox
            Pict1.BackColor = Color.White

            'Lancer le thread de MAJ de l'état du thread
            TThread.Enabled = True
        End If
    End Sub

    'Forcer le redimensionnement de la fenetre en cas de changement de taille
    '  du controle [PanOptPlug]
    Private Sub PanOptPlug_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanOptPlug.SizeChanged
        ' Resizing is deferred to the next TSize tick, so several size changes in a row give a
        ' single resize once layout has settled.
        TSize.Enabled = True
    End Sub

    'Annuler les modifications et fermer la fenetre
    Private Sub CmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        mCtlOption.CancelModif()

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'Réinitilaiser les modifications en allant chercher les options par défaut
    ' ou Réinitiliaser les modifications
    Private Sub CmdReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdReset.Click
        ' A control that does not declare CanReset gets the stored options reloaded from mPlug;
        ' otherwise the control resets itself.
        If (mCtlOption.AllowedActions And CtlOption.EAllowedActions.CanReset) = 0 Then
            mCtlOption.Options = mPlug.Options

        Else
            mCtlOption.ResetModif()
        End If
    End Sub

    'Enregistrer les modifications et fermer la fenetre
    Private Sub CmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        'Appliquer les modifications
        mCtlOption.ApplyModif()

        'Enregistrer les modifications
        mPlug.Options = mCtlOption.Options
        mPlug.Name = TxtPlugName.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    'AutoPositionnement de la fenetre aprèds affichage en fonction de l'affichage optionnel
    '  de la prévisualisation
    Private Sub TSize_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSize.Tick
        ' The panels are docked to the top, so Top + Height is the bottom edge the client area
        ' must reach.
        If PanPreview.Visible Then
            Me.ClientSize = New Size(PanPreview.Width, PanPreview.Top + PanPreview.Height)
        Else
            Me.ClientSize = New Size(PanBtns.Width, PanBtns.Top + PanBtns.Height)
        End If

        ' One-shot: the timer is only re-armed by Init or a size change of PanOptPlug.
        TSize.Enabled = False
    End Sub

    'Événement : fermeture du formulaire
    Private Sub FrmPropPlug_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Loops until every worker has removed its own entry. Removal during the For Each throws,
        ' and the exception is swallowed so the enumeration simply starts again.
        While mLstTh.Count > 0
            Try
                For Each VKey As KeyValuePair(Of String, ClsDelegateThread(Of String)) In mLstTh
                    If VKey.Value.IsRun Then
                        VKey.Value.StopThread(True, True) 'Bloquant jusque le thread soit bien terminé
                    End If
                Next
            Catch ex As Exception
                'Si pblm : ignoré
            End Try
        End While

        'Libération des images en cache
        For Each VImg As ClsImage In mLstImage.Values
            VImg.Image.Dispose()
        Next
    End Sub

    'MAJ du statut du bouton OK en fonction de la possibilité de validation des options
    Private Sub TValidate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TValidate.Tick
        If mCtlOption Is Nothing Then
            CmdOK.Enabled = False
        Else
            ' Polled by the timer because the control raises no event when validity changes.
            CmdOK.Enabled = mCtlOption.Validatable
        End If
    End Sub

    'Image précédente
    Private Sub CmdPrevImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdPrevImg.Click
        ' From 0 this wraps to the last file, e.g. with 3 files, 0 becomes 2.
        If mActFileIndex = -1 Then
            mActFileIndex = 0
        ElseIf mActFileIndex = 0 Then
            mActFileIndex = mLstFile.Count - 1
        Else
            mActFileIndex -= 1
        End If

        GetImage()
    End Sub

    'Image suivante
    Private Sub CmdNextImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNextImg.Click
        ' From the last file this wraps back to 0.
        If mActFileIndex = -1 Then
            mActFileIndex = 0
        ElseIf mActFileIndex = mLstFile.Count - 1 Then
            mActFileIndex = 0
        Else
            mActFileIndex += 1
        End If

        GetImage()
    End Sub

    Private Sub GetImage()
        Dim VFileName As String = mLstFile(mActFileIndex)
        Dim VImage As ClsImage = Nothing

        'Voir s'il est dans la liste des threads
        SyncLock mLstTh
            If mLstTh.ContainsKey(VFileName) Then
                'S'il est en cours de traitement : stopper le traitement si existe
                '      pas déjà et ajouter les images à la liste à modifier

                Pict1.Image = Nothing
                Pict2.Image = Nothing

                LblPict1.Text = mActFileIndex
                LblPict2.Text = "Calcul en cours"
                Exit Sub
            End If
        End SyncLock


        'Voir s'il est dans la liste des images en cache
        SyncLock mLstImage
            If mLstImage.ContainsKey(VFileName) Then
                VImage = mLstImage(VFileName)
            End If
        End SyncLock


        'Si n'est ni en cours de calcul, ni en cache
        If VImage Is Nothing Then
            ' The entry marks the file as being computed, so a second click shows the waiting
            ' state instead of starting another thread.
            ' Sous le verrou, le thread ne peut ni remplacer ni retirer l'entrée avant qu'elle existe
            SyncLock mLstTh
                mLstTh(VFileName) = New ClsDelegateThread(Of String)("Analyse du fichier """ & VFileName & """", _
                                                                    AddressOf SubThread, _
                                                                    AddressOf ErrThread, _
                                                                    VFileName)
            End SyncLock

            Pict1.Image = Nothing
            Pict2.Image = Nothing

            LblPict1.Text = mActFileIndex
            LblPict2.Text = "Calcul en cours"
        End If
    End Sub

    'Sélectionner la couleur de fond
    Private Sub CmdSelColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSelColor.Click
        With DiagColor
            .AllowFullOpen = True
            .AnyColor = True
            .Color = PanPictures.BackColor
            .FullOpen = True
            .SolidColorOnly = True

            'Afficher la sélection de la couleur
            If .ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            ' Only Pict1 is set; Pict_BackColorChanged copies the colour to Pict2 and updates the
            ' label.
            Pict1.BackColor = .Color
        End With
    End Sub

    'Synchro de la couleur de fond des 2 PictureBox + MAJ affichage de la couleur de fond
    Private Sub Pict_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pict1.BackColorChanged, Pict2.BackColorChanged
        ' BackColorChanged is only raised when the value actually changes, so the two handlers
        ' stop after one round.
        Pict1.BackColor = CType(sender, PictureBox).BackColor
        Pict2.BackColor = Pict1.BackColor

        ' Tag holds the format; each channel is padded to two hex digits, e.g. R=10 gives "0A" and
        ' R=255 gives "FF".
        LblBackColor.Text = String.Format(CType(LblBackColor.Tag, String), _
                                          Strings.Right("0" & Hex(Pict1.BackColor.R), 2), _
                                          Strings.Right("0" & Hex(Pict1.BackColor.G), 2), _
                                          Strings.Right("0" & Hex(Pict1.BackColor.B), 2))
    End Sub

    'Traiter la nouvelle image en arrière plan
    Private Sub mCtlOption_RefreshPreview(ByVal pSender As CtlOption, ByVal pImage As ClsImage) Handles mCtlOption.RefreshPreview
        Dim VThread As ClsDelegateThread(Of ClsImage)
        Dim VImg As ClsImage

        ' Raised on a worker thread. It is ignored unless that thread is a ClsDelegateThread(Of
        ' ClsImage).
        VThread = TryCast(ClsBaseThread.GetActThread, ClsDelegateThread(Of ClsImage))
        If VThread Is Nothing Then Exit Sub
        VImg = mLstImage(mLstFile(mActFileIndex))

        'Vérifier si l'image à traiter est bien la bonne
        If VThread.Param.FileName = VImg.FileName Then
            ' Invoke runs the update on the UI thread and blocks the worker until it is done.
            Me.Invoke(New DelSubMajImg(AddressOf SubMajImg), _
                      New Object() {VImg, VThread.Param})
        End If
    End Sub

    Private Delegate Sub DelSubMajImg(ByVal pImgSrc As ClsImage, _
                                      ByVal pImgDest As ClsImage)
    'SOUS PROCÉDURE APPELÉE DEPUIS UN AUTRE THREAD POUR MAJ LES IMAGES
    '  A AFFICHER DANS LE PictureBox
    'Charger une image pour la prévisualisation
    Private Sub SubMajImg(ByVal pImgSrc As ClsImage, _
                          ByVal pImgDest As ClsImage)
        Pict1.Image = pImgSrc.Image
        Pict2.Image = pImgDest.Image

        LblPict1.Text = "[" & pImgSrc.FileType.ToString & "] " & pImgSrc.FileName
        LblPict2.Text = "[" & pImgDest.FileType.ToString & "] " & pImgDest.FileName
    End Sub

    'Fonction utilisé par le thread de type ClsDelegateThread pour calculer une image donnée
    Private Sub SubThread(ByVal pThread As ClsDelegateThread(Of ClsImage), _
                          ByVal pParams As ClsImage)

        mCtlOption.CalcImg(pParams)
    End Sub

    'Fonction appellé en cas d'erreur du thread ClsDelegateThread(Of ClsImage)
    'Retourner True : relancer le traitement
    'Retourner False : Terminer le thread / ne pas relancer
    Private Function ErrThread(ByVal pThread As ClsDelegateThread(Of ClsImage), _
                               ByVal pParams As ClsImage, _
                               ByVal pEx As System.Exception) As Boolean
        Return False
    End Function

    Private Sub SubThread(ByVal pThread As ClsDelegateThread(Of String), _
                          ByVal pParams As String)
        Dim VImg As ClsImage = Nothing
        Dim VNewImg As ClsImage

        '--- Mise à jour de mLstTh ---------------------------------------------
        SyncLock mLstTh
            ' Replaces the entry with the running thread object.
            mLstTh(pParams) = pThread
        End SyncLock


        '--- Charger le fichier source -----------------------------------------
        VImg = New ClsImage(New Bitmap(pParams), pParams, ImageFormat.Bmp)


        '--- Application des opérations ----------------------------------------
        VNewImg = VImg

        ' Each step receives the previous step's output. A step that throws is logged and skipped,
        ' and VImg keeps the last good result, so the chain goes on.
        For VI As Integer = 0 To mLstOp.Count - 1
            Try
                'Copier l'image généré dans le flux de base (VImg est à supprimer, VNewImg 
                '   est en doublon de l'image suivante)
                VNewImg = mLstOp(VI).DoWork(VImg)

                ' The old bitmap is disposed only when the step returned a different one. A step
                ' that works in place returns the same Image, which must stay alive.
                If VNewImg.Image IsNot VImg.Image Then VImg.Image.Dispose()
                VImg = VNewImg
            Catch ex As Exception
                LanvoZo.NHLog.NHLog.AddLog("FrmPropPlug.SubThread", _
                                    "Exception générée lors du traitement """ & mLstOp(VI).Name & """ : " & ex.ToString, _
                                    LanvoZo.NHLog.NHLog.EPrio.Erreur)
            End Try
        Next

        '----- Enregistrer l'image dans le cache d'image ------------------------
        SyncLock mLstImage
            ' Cached before the thread entry is removed, so GetImage always finds the file either
            ' computing or cached, never neither, and cannot start a duplicate.
            mLstImage(pParams) = VImg
        End SyncLock


        '--- Sortir du thread --------------------------------------------------
        SyncLock mLstTh
            mLstTh.Remove(pParams)
        End SyncLock
    End Sub


    'Traitement d'erreur sur la sous-prcocédure SubThread
    Private Function ErrThread(ByVal pThread As ClsDelegateThread(Of String), _
                               ByVal pParams As String, _
                               ByVal pEx As System.Exception) As Boolean
        'Enlever le thread de la liste des threads
        SyncLock mLstTh
            ' The function falls off the end and so returns False, which means the thread is not
            ' restarted.
            mLstTh.Remove(pParams)
        End SyncLock
    End Function

    'MAJ de l'état d'avancement des calculs de la prévisualisation : affichage
    '  de la zone dédiée à l'état d'avancement du traitement
    Private Sub TThread_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TThread.Tick
        ' The progress area shows while any file is still being computed, checked every 240 ms.
        GPCalcPreview.Visible = mLstTh.Count > 0
    End Sub
#End Region
End Class
