' Main window of a batch image tool. It keeps an ordered list of operations, each a ClsPlugIn held
' in the Tag of an LVPlugIn row with its options summary in the second column, and a list of file
' and folder entries in LstFile. Both lists are saved to and loaded from an XML file, and are run
' by a ClsWork worker. Every edit handler ends by calling Control, the one place that decides
' which buttons are enabled, with CmdStop.Enabled acting as the "processing" flag. CmdStart_Click
' creates the worker, TWork polls it until it stops, and mWorker_NewFile moves progress updates
' onto the UI thread; when started with one loadable file argument, the form runs it and closes
' itself afterwards.
Imports LanvoZo
Imports LanvoZo.NHLog.NHLog

Friend Class FrmPrinc

    ''' <summary>
    ''' Delegate that lets Control call itself again on the UI thread when it is reached from
    ''' another thread.
    ''' </summary>
    Private Delegate Sub DelCtrl()
    ''' <summary>
    ''' Current worker, or Nothing when idle; TWork_Tick sets it back to Nothing once IsRun turns
    ''' false, and WithEvents lets mWorker_NewFile receive its NewFile event.
    ''' </summary>
    Private WithEvents mWorker As ClsWork = Nothing

    ''' <summary>
    ''' True only when the command-line file was loaded successfully in FrmPrinc_Load; TWork_Tick
    ''' then closes the form once processing ends.
    ''' </summary>
    Private mAutoClose As Boolean

#Region "Control Events : Gestion de la liste des opérations"
    'Control si l'index change pour activer/désactiver des commandes
    Private Sub LVPlugIn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVPlugIn.SelectedIndexChanged
        ' Moving the selection changes which of modify, delete, move up and move down make sense,
        ' so the button states are recomputed.
        Control()
    End Sub

    'On va ajouter une opération à la liste
    Private Sub CmdAddPlug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddPlug.Click
        Dim NewPlug As PlugIn.IPlugIn
        Dim NewClsPlugIn As ClsPlugIn
        Dim NewFrmPlug As FrmPropPlug

        'Obtention du plugin de base
        NewPlug = FrmAddPlugIn.ShowDialog(Me)
        ' Nothing means no plugin was chosen, so nothing is created or added.
        If NewPlug Is Nothing Then Exit Sub

        'Création d'un ClsPlugIn en se basant sur ce plugin de base
        NewClsPlugIn = New ClsPlugIn(NewPlug, New Byte() {}, NewPlug.Name)

        'Affichage de la fiche d'info pour la modification des propriétés
        NewFrmPlug = New FrmPropPlug
        ' The new operation will be appended at the end, so every existing operation comes before
        ' it and the whole list is passed, along with the expanded file list from GetFileList.
        NewFrmPlug.Init(NewClsPlugIn, GetOpList(-1), GetFileList)
        ' Cancelling drops the new ClsPlugIn; it was never put in the list, so nothing needs
        ' undoing.
        If NewFrmPlug.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        'Ajout dans la liste des opérations
        With LVPlugIn.Items.Add(NewClsPlugIn.Name)
            ' The ClsPlugIn is kept in Tag because GetOpList, saving and the move handlers all
            ' read the operations back from the rows' Tags.
            .Tag = NewClsPlugIn
            .SubItems.Add(NewClsPlugIn.PlugIn.ToString(NewClsPlugIn.Options))
        End With

        Control()
    End Sub

    'Modification des options d'une opération dans la liste
    Private Sub CmdModifyPlug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModifyPlug.Click
        Dim TmpItem As ListViewItem
        Dim TmpPlug As ClsPlugIn
        Dim FrmPlug As FrmPropPlug

        ' Editing works on exactly one row; no selection or several selected rows do nothing.
        If LVPlugIn.SelectedItems.Count <> 1 Then Exit Sub

        TmpItem = LVPlugIn.SelectedItems.Item(0)
        TmpPlug = TmpItem.Tag

        FrmPlug = New FrmPropPlug
        ' La première opération n'a rien avant elle : GetOpList(-1) donnerait toute la liste
        FrmPlug.Init(TmpPlug, If(TmpItem.Index = 0, New List(Of ClsPlugIn), GetOpList(TmpItem.Index - 1)), GetFileList)
        ' The dialog result is not checked: the row's name and options summary are re-read from
        ' TmpPlug whatever the dialog returned.
        FrmPlug.ShowDialog(Me)

        TmpItem.Text = TmpPlug.Name
        TmpItem.SubItems.Item(1).Text = TmpPlug.PlugIn.ToString(TmpPlug.Options)

        Control()
    End Sub

    'Suppression d'une opération
    Private Sub CmdDelPlug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelPlug.Click
        If LVPlugIn.SelectedItems.Count <> 1 Then Exit Sub

        If MessageBox.Show("Êtes-vous sûr de vouloir supprimer cet élément ?", "Suppression opération", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Removing the row also drops its ClsPlugIn, since the Tag is the only place the list
        ' keeps it.
        LVPlugIn.Items.Remove(LVPlugIn.SelectedItems.Item(0))

        Control()
    End Sub

    'Déplacer un item vers le haut
    Private Sub CmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMoveUp.Click
        Dim TmpRest As String = ""
        Dim TmpObj As Object = Nothing

        ' Rows are not moved; their Tag and both column texts are swapped with the row above, then
        ' the upper row is selected so the selection follows the item. Example: rows A, B, C with
        ' B selected become B, A, C with row 0 selected. Control keeps this button disabled unless
        ' a row is selected.
        If LVPlugIn.Items.Count >= 2 Then
            ' The first row has nothing above it to swap with.
            If LVPlugIn.SelectedIndices(0) = 0 Then Exit Sub
            Dim ItemToMod As ListViewItem = LVPlugIn.Items(LVPlugIn.SelectedIndices(0) - 1)
            Dim ItemSelected As ListViewItem = LVPlugIn.SelectedItems(0)

            TmpObj = ItemToMod.Tag
            ItemToMod.Tag = ItemSelected.Tag
            ItemSelected.Tag = TmpObj

            TmpRest = ItemSelected.SubItems(0).Text
            ItemSelected.SubItems(0).Text = ItemToMod.SubItems(0).Text
            ItemToMod.SubItems(0).Text = TmpRest

            TmpRest = ItemSelected.SubItems(1).Text
            ItemSelected.SubItems(1).Text = ItemToMod.SubItems(1).Text
            ItemToMod.SubItems(1).Text = TmpRest

            ItemToMod.Selected = True
            Control()
        End If


    End Sub

    'Déplacer une opération vers le bas
    Private Sub CmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMoveDown.Click
        Dim TmpRest As String = ""
        Dim TmpObj As Object = Nothing

        If LVPlugIn.Items.Count >= 2 Then
            ' The last row has nothing below it to swap with; otherwise the swap mirrors
            ' CmdMoveUp_Click with the row at index + 1.
            If LVPlugIn.SelectedIndices(0) = LVPlugIn.Items.Count - 1 Then Exit Sub
            Dim ItemToMod As ListViewItem = LVPlugIn.Items(LVPlugIn.SelectedIndices(0) + 1)
            Dim ItemSelected As ListViewItem = LVPlugIn.SelectedItems(0)

            TmpObj = ItemToMod.Tag
            ItemToMod.Tag = ItemSelected.Tag
            ItemSelected.Tag = TmpObj

            TmpRest = ItemSelected.SubItems(0).Text
            ItemSelected.SubItems(0).Text = ItemToMod.SubItems(0).Text
            ItemToMod.SubItems(0).Text = TmpRest

            TmpRest = ItemSelected.SubItems(1).Text
            ItemSelected.SubItems(1).Text = ItemToMod.SubItems(1).Text
            ItemToMod.SubItems(1).Text = TmpRest

            ItemToMod.Selected = True
            Control()
        End If
    End Sub

#End Region

#Region "Control events : Fichiers"
    Private Sub CmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLoad.Click
        ' DiagOpenFile is shared with CmdAddFile_Click, so each handler sets its own filter and
        ' Multiselect before showing it.
        With DiagOpenFile
            .CheckFileExists = True
            .Filter = "Fichier d'opérations (*.xml)|*.xml|Tous les fichiers (*.*)|*.*"
            .Multiselect = False
            .ShowReadOnly = False
            .ValidateNames = True

            If .ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' OpenFile validates the file and puts the current lists back if loading fails
            ' partway.
            OpenFile(.FileName)

        End With
    End Sub

    'Sauvegarde de la liste d'opération
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        If DiagSaveFile.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' The operations are written in list order, which is the order passed to the worker and
        ' the order restored on load.
        With GetOpList(-1)
            Dim Doc As New Xml.XmlDocument, NewNode As Xml.XmlNode, NewEl As Xml.XmlElement

            'Création d'un document de base
            Doc.LoadXml(My.Resources.NewXml)
            ' The resource template provides the root; its first child is taken as the operations
            ' node and its second as the files node, which are the same positions OpenFile reads.
            NewNode = Doc.DocumentElement()
            NewNode = NewNode.ChildNodes(0) 'Node opérations

            'Sauvegarde de la liste des plugins
            For I As Integer = 0 To .Count - 1
                With .Item(I)
                    ' Each item stores the plugin name in "nom", used on load to look the plugin
                    ' up again, the operation's own name in "nomoperation", and the options bytes
                    ' as Base64 text; for example bytes 1, 2, 3 are written as "AQID".
                    NewEl = Doc.CreateElement("item")
                    NewNode.AppendChild(NewEl)
                    NewEl.Attributes.Append(Doc.CreateAttribute("nom")).Value = .PlugIn.Name
                    NewEl.Attributes.Append(Doc.CreateAttribute("nomoperation")).Value = .Name
                    NewEl.InnerText = Convert.ToBase64String(.Options)
                End With

            Next

            'Sauvegarde de la liste des fichiers
            NewNode = NewNode.ParentNode.ChildNodes(1) 'Node fichiers
            ' File entries are saved exactly as listed, so folders stay folders and are expanded
            ' again only when processing starts.
            For I As Integer = 0 To LstFile.Items.Count - 1
                NewEl = Doc.CreateElement("item")
                NewNode.AppendChild(NewEl)
                NewEl.Attributes.Append(Doc.CreateAttribute("nom")).Value = LstFile.Items(I).ToString()

            Next

            'Sauvegarde du document
            Try
                ' Only writing the file can fail here; the error is logged and shown, and the
                ' lists on screen are left unchanged.
                Doc.Save(DiagSaveFile.FileName)
            Catch ex As IO.IOException
                AddLog("FrmPrinc.CmdSave_Click", "Exception lors de l'accès au fichier """ & DiagSaveFile.FileName & """ : " & ex.ToString, NHLog.NHLog.EPrio.Avertissement)
                MdlFriend.MsgBox("Erreur lors de l'accès au fichier : " & ex.Message, "Traitement d'image", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As Exception
                AddLog("FrmPrinc.CmdSave_Click", "Exception imprévue lors de l'accès au fichier """ & DiagSaveFile.FileName & """ : " & ex.ToString, NHLog.NHLog.EPrio.Avertissement)
                MdlFriend.MsgBox("le fichier n'a pas pu être enregistré en raison de l'erreur : " & ex.Message, "Traitement d'image", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End With

    End Sub

    'Ajout d'un fichier ou plusieurs, a la liste des fichiers
    Private Sub CmdAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddFile.Click
        Dim FileList() As String, TmpStr As String


        With DiagOpenFile
            .Filter = "Fichier images (*.bmp;*.png;*.jpg;*.jpeg)|*.bmp;*.png;*.jpg;*.jpeg|Tous les fichiers (*.*)|*.*"
            ' Several images can be picked at once; every chosen path is appended as it is,
            ' without checking for duplicates.
            .Multiselect = True
            .ShowHelp = False
            .ShowReadOnly = False
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
            If .ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            FileList = .FileNames
        End With


        For Each TmpStr In FileList
            LstFile.Items.Add(TmpStr)
        Next

        Control()

    End Sub

    'Ajout d'un dossier
    Private Sub CmdAddDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddDir.Click
        If DiagDir.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' A folder is kept as a single entry; GetFileList expands it into its image files only
        ' when the list is used.
        LstFile.Items.Add(DiagDir.SelectedPath)

        Control()
    End Sub

    'On retire tous les éléments sélectionnés
    Private Sub CmdRmvFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRmvFile.Click
        ' Each pass removes the first still-selected entry, because removing an item shrinks
        ' SelectedItems; the loop ends when nothing is selected.
        While LstFile.SelectedItems.Count > 0
            LstFile.Items.Remove(LstFile.SelectedItems.Item(0))

        End While
    End Sub

    'Control si le selectedindex de LstFile change
    Private Sub LstFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstFile.SelectedIndexChanged
        Control()
    End Sub

#End Region

    ''' <summary>
    ''' The log is created first so that every later step of loading, including OpenFile, can write
    ''' to it.
    ''' </summary>
    Private Sub FrmPrinc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'On tente de créer le log
        CreateLog("TraitementImagesLots", "1.00", "Traitement d'images par lots")

        'Activation controles
        Control()
        ' TSize is started so the window height is adjusted to the layout once it has been shown.
        TSize.Enabled = True

        'Ouverture du fichier passé en argument
        If My.Application.CommandLineArgs.Count = 1 Then
            Dim FileName As String = My.Application.CommandLineArgs.Item(0)

            If IO.File.Exists(FileName) Then
                AddLog("Load app", "Chargement du fichier """ & FileName & """.", NHLog.NHLog.EPrio.Information)
                ' With exactly one existing file argument, the file is loaded and processing
                ' starts at once; automatic closing is armed only if the load succeeded.
                mAutoClose = OpenFile(FileName)

                If mAutoClose Then
                    AddLog("Load app", "Le fichier a été correctement chargé.", NHLog.NHLog.EPrio.Information)
                    CmdStart_Click(Nothing, Nothing)
                    ' If the loaded file leaves no operation or no file, CmdStart_Click returns
                    ' before enabling TWork; TWork_Tick then finds no worker and closes the form.
                    TWork.Enabled = True
                Else
                    AddLog("Load app", "Le fichier n'a pas été correctement chargé.", NHLog.NHLog.EPrio.Avertissement)
                End If
            End If

        ElseIf My.Application.CommandLineArgs.Count <> 0 Then
            ' With more than one argument nothing is loaded; the arguments are only logged, joined
            ' by line breaks.
            Dim TmpL As String = ""
            For Each TmpS As String In My.Application.CommandLineArgs
                If TmpL.Length = 0 Then
                    TmpL = TmpS
                Else
                    TmpL &= vbCrLf & TmpS
                End If
            Next
            AddLog("LoadApp", "Arguments de la ligne de commande : " & TmpL, NHLog.NHLog.EPrio.Avertissement)
        End If
    End Sub

    Private Sub FrmPrinc_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Arrêt des threads, et fermeture du log
        ClsBaseThread.StopAllThreads(False, False)
        ' Worker threads are stopped before the log is closed, so any logging done while they stop
        ' still has an open log.
        CloseLog(True)

    End Sub

#Region "Control events : Dimensions"
    'Redimentionnement automatique de la fenetre
    Private Sub TSize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSize.Tick

        ' Each tick reads PanEmpty's height again: any excess over 1 pixel is removed from the
        ' window in one step, and a 0 height grows the window by 10 pixels per tick. Example: a
        ' height of 31 shrinks the window by 30; the timer stops once the height is exactly 1.
        If PanEmpty.Height > 1 Then
            Me.Height -= PanEmpty.Height - 1
            Exit Sub
        ElseIf PanEmpty.Height < 1 Then
            Me.Height += 10
            Exit Sub
        End If

        TSize.Enabled = False

    End Sub

    'Lors d'un redimentionnement de panel progress, donc du nombre d'objet CtlProgress
    Private Sub PanProgress_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanProgress.Resize
        ' A change in the progress panel's size changes the layout, so the height adjustment is
        ' run again.
        TSize.Enabled = True
    End Sub

#End Region

#Region " Control events : Traitement"

    Private Sub CmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStart.Click
        ' Control is run first so that CmdStart.Enabled reflects the current lists, because this
        ' handler is also called directly from FrmPrinc_Load without any click.
        Control()
        ' Start is refused when there is no operation, no file entry, or processing is already
        ' running.
        If CmdStart.Enabled = False Then Exit Sub
        ' The worker receives a new operation list and a newly built file queue, with folders
        ' already expanded into their images.
        mWorker = New ClsWork(GetOpList(-1), GetFileQueue, 1)
        ' CmdStop must be enabled before the next Control call, because Control reads it as the
        ' "processing" flag and then disables the editing buttons.
        CmdStop.Enabled = True
        TWork.Enabled = True
        Control()
    End Sub


    Private Sub CmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStop.Click
        ' A stop request with no running worker is ignored.
        If mWorker Is Nothing OrElse mWorker.IsRun = False Then Exit Sub
        ' Only a stop request is made here; TWork_Tick notices when IsRun turns false and resets
        ' the form.
        mWorker.StopThread(False, False)
    End Sub

    Private Sub TWork_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TWork.Tick

        ' Polls the worker; once it is gone or no longer running, the progress display is cleared.
        ' CmdStop is disabled before Control so that Control sees the form as idle and enables
        ' editing again.
        If mWorker Is Nothing OrElse mWorker.IsRun = False Then
            CmdStop.Enabled = False
            TWork.Enabled = False
            mWorker = Nothing
            PBFiles.Value = 0
            PBFiles.Maximum = 1
            LblFile.Text = "Aucun fichier en cours"

            Control()

            ' Only a run started from the command line closes the form when it ends.
            If mAutoClose = True Then
                AddLog("FrmPrinc.TWork_Tick", "Fermeture automatique de l'application.", NHLog.NHLog.EPrio.Information)
                Me.Close()
            End If
        End If

    End Sub

    'Evénement lorsqu'un thread démarre une nouvelle image
    Private Sub mWorker_NewFile(ByVal pSender As ClsWork, ByVal pNew As ClsWork.ClsWorkThread) Handles mWorker.NewFile
        ' The event comes from a worker thread, so the handler runs itself again on the UI thread
        ' with the same arguments before touching any control.
        If Me.InvokeRequired Then
            Me.Invoke(New ClsWork.EvtNewFile(AddressOf mWorker_NewFile), New Object() {pSender, pNew})
        Else
            PBFiles.Maximum = pSender.ActMaxFile
            PBFiles.Value = pSender.ActNumFile
            ' The label text is built from a format string kept in LblFile.Tag, filled with the
            ' current file number, the total and pSender.NextFile.
            LblFile.Text = String.Format(CStr(LblFile.Tag), PBFiles.Value, PBFiles.Maximum, pSender.NextFile)

            ' The per-operation progress display is given the new thread and the number of
            ' operations, and the resize timer is restarted in case the layout changed.
            CtlProgress.Init(pNew, LVPlugIn.Items.Count)
            TSize.Enabled = True
        End If
    End Sub

#End Region

#Region "Others fonctions"

    ''' <summary>
    ''' Computes all button states from the lists and CmdStop.Enabled. While processing, every
    ''' editing and start button is disabled. Otherwise, start needs at least one operation and one
    ''' file entry, move up and move down depend on the selected row's position, and file removal
    ''' needs a selected entry.
    ''' </summary>
    Private Sub Control()

        'On regarde si ils sont entrain de traiter
        If Me.InvokeRequired Then
            Me.Invoke(New DelCtrl(AddressOf Control))
        ElseIf CmdStop.Enabled = True Then
            'Si il sont entrain de traiter, on désactive les commandes pendant le traitement
            CmdAddFile.Enabled = False
            CmdAddDir.Enabled = False

            CmdAddPlug.Enabled = False
            CmdDelPlug.Enabled = False
            CmdLoad.Enabled = False
            CmdModifyPlug.Enabled = False
            CmdMoveDown.Enabled = False
            CmdMoveUp.Enabled = False
            CmdRmvFile.Enabled = False
            CmdStart.Enabled = False
        Else
            CmdAddFile.Enabled = True
            CmdAddDir.Enabled = True
            CmdAddPlug.Enabled = True
            CmdLoad.Enabled = True
            ' Traitement decides whether processing can start; each missing condition below clears
            ' it.
            Dim Traitement As Boolean = True

            With LVPlugIn
                If .Items.Count > 0 Then
                    'Liste d'opérations non vide
                    CmdDelPlug.Enabled = True
                    CmdModifyPlug.Enabled = True
                    CmdMoveDown.Enabled = True
                    CmdMoveUp.Enabled = True
                    ' Saving only needs operations to exist; it does not depend on the selection.
                    CmdSave.Enabled = True

                    If .SelectedItems.Count > 0 Then

                        ' With a single row, both move buttons end up disabled, since that row is
                        ' both the first and the last.
                        If .SelectedIndices(0) = 0 Then
                            CmdMoveUp.Enabled = False
                        End If

                        If .SelectedIndices(0) = .Items.Count - 1 Then
                            CmdMoveDown.Enabled = False
                        End If

                    Else
                        'Aucun element sélectionné
                        CmdDelPlug.Enabled = False
                        CmdModifyPlug.Enabled = False
                        CmdMoveDown.Enabled = False
                        CmdMoveUp.Enabled = False

                    End If
                Else
                    'Liste d'opérations vides
                    CmdDelPlug.Enabled = False
                    CmdModifyPlug.Enabled = False
                    CmdMoveDown.Enabled = False
                    CmdMoveUp.Enabled = False
                    CmdSave.Enabled = False
                    Traitement = False
                End If
            End With


            With LstFile
                If .Items.Count = 0 Then
                    Traitement = False
                    CmdRmvFile.Enabled = False
                ' The remove button needs at least one selected entry in LstFile.
                ElseIf .SelectedIndex >= 0 Then
                    CmdRmvFile.Enabled = True
                Else
                    CmdRmvFile.Enabled = False
                End If
            End With

            If CmdStop.Enabled = True Then
                Traitement = False
            End If

            ' Start is enabled only when operations and file entries both exist and processing is
            ' not running.
            CmdStart.Enabled = Traitement

        End If
    End Sub

    ''' <summary>
    ''' Builds the list of images to process: file entries that still exist are kept as they are,
    ''' and folder entries are replaced by the bmp, png, jpg and jpeg files directly inside them,
    ''' grouped by extension in that order. Entries that no longer exist are dropped without notice,
    ''' and a file listed both alone and through its folder appears twice.
    ''' </summary>
    Private Function GetFileList() As List(Of String)
        Dim OutList As New List(Of String)

        Dim TmpS As String
        For Each TmpS In LstFile.Items
            If IO.File.Exists(TmpS) Then
                OutList.Add(TmpS)
            ElseIf IO.Directory.Exists(TmpS) Then
                OutList.AddRange(IO.Directory.GetFiles(TmpS, "*.bmp"))
                OutList.AddRange(IO.Directory.GetFiles(TmpS, "*.png"))
                OutList.AddRange(IO.Directory.GetFiles(TmpS, "*.jpg"))
                OutList.AddRange(IO.Directory.GetFiles(TmpS, "*.jpeg"))
            End If
        Next

        Return OutList

    End Function

    Private Function GetFileQueue() As Queue(Of String)
        ' The queue holds the same paths in the same order as GetFileList.
        Dim OutList As New Queue(Of String)

        For Each TmpS As String In GetFileList()
            OutList.Enqueue(TmpS)
        Next

        Return OutList

    End Function


    ''' <summary>
    ''' Returns the ClsPlugIn objects of rows 0 through pMax, and -1 means all rows. Example: with 3
    ''' rows, pMax 1 gives rows 0 and 1, and pMax 5 stops after row 2. For this reason the first
    ''' row's predecessors must be an empty list rather than GetOpList(-1).
    ''' </summary>
    Private Function GetOpList(Optional ByVal pMax As Integer = -1) As List(Of ClsPlugIn)
        Dim OutList As New List(Of ClsPlugIn)

        If pMax = -1 Then pMax = LVPlugIn.Items.Count - 1

        For I As Integer = 0 To pMax
            If I > LVPlugIn.Items.Count - 1 Then Exit For

            OutList.Add(LVPlugIn.Items(I).Tag)
        Next

        Return OutList
    End Function

    'Ouverture d'un fichiers d'opérations
    Private Function OpenFile(ByVal pFileName As String) As Boolean

        'Listes actuelles, remises en place si le chargement échoue après les avoir vidées
        Dim TmpList As List(Of ClsPlugIn) = GetOpList(-1)
        ' Copy of the current file entries, used to restore them if loading fails; with an empty
        ' list the bound is -1 and the array has no elements.
        Dim TmpFiles(LstFile.Items.Count - 1) As Object
        LstFile.Items.CopyTo(TmpFiles, 0)

        'Cloture si il y a eut un problème
        Try
            'Création des objets nécessaires
            Dim XmlDoc As New Xml.XmlDocument
            Dim XmlNodeDoc As Xml.XmlNode, XmlNodeOp As Xml.XmlNode

            ' With no resolver, external resources referenced by the document are not fetched
            ' while loading.
            XmlDoc.XmlResolver = Nothing

            'Chargement du fichier XML
            Try
                ' A failure here returns False before either list has been changed, so nothing
                ' needs restoring.
                XmlDoc.Load(pFileName)
            Catch ex As Exception
                AddLog("FrmPrinc.OpenFile", "Exception lors de la création du XmlDocument pour le fichier """ & pFileName & """ : " & ex.ToString, NHLog.NHLog.EPrio.Avertissement)
                MdlFriend.MsgBox("Erreur lors de la lecture du fichier : " & ex.Message, "Traitement d'images", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End Try


            'Vérifi si il est au bon format
            XmlNodeDoc = XmlDoc.DocumentElement
            ' The root element must carry type "NHTraitementImgLot" and version "1.00"; anything
            ' else is rejected before the lists are touched.
            If XmlNodeDoc.Attributes.GetNamedItem("type") Is Nothing OrElse _
              XmlNodeDoc.Attributes.GetNamedItem("type").Value <> "NHTraitementImgLot" Then
                AddLog("FrmPrinc.OpenFile", "Le fichier """ & pFileName & """ n'est pas au bon format", NHLog.NHLog.EPrio.Avertissement)
                MdlFriend.MsgBox("Le fichier """ & pFileName & """ n'est pas au bon format", "Ouverture de fichier", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'Vérifi si il est à la bonne version
            If XmlNodeDoc.Attributes.GetNamedItem("version") Is Nothing OrElse _
              XmlNodeDoc.Attributes.GetNamedItem("version").Value <> "1.00" Then
                AddLog("FrmPrinc.OpenFile", "Le fichier """ & pFileName & """ n'est pas à la bonne version", NHLog.NHLog.EPrio.Avertissement)
                MdlFriend.MsgBox("Le fichier """ & pFileName & """ n'est pas à la bonne version", "Ouverture de fichier", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'Vérifi le nom du node
            XmlNodeOp = XmlNodeDoc.ChildNodes(0)
            ' The first child of the root must be the operations node, matching the position used
            ' by CmdSave_Click.
            If XmlNodeOp.Name <> "operations" Then
                AddLog("FrmPrinc.OpenFile", "Le fichier """ & pFileName & """ na pas la bonne balise operations.", NHLog.NHLog.EPrio.Avertissement)
                MdlFriend.MsgBox("Le fichier """ & pFileName & """ n'a pas la bonne balise operations.", "Ouverture de fichier", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If


            'Création de la liste d'opérations
            LVPlugIn.Items.Clear()
            Dim itemEl As ListViewItem
            ' The loop variable is typed XmlElement, so a child node that is not an element, such
            ' as a comment, raises a cast error; the outer Catch then restores both lists.
            For Each TmpNode As Xml.XmlElement In XmlNodeOp.ChildNodes
                'Vérifi que tout corresponde bien
                If TmpNode.Attributes.GetNamedItem("nom") Is Nothing OrElse TmpNode.Attributes.GetNamedItem("nom").Value.Length = 0 OrElse _
                   TmpNode.Attributes.GetNamedItem("nomoperation") Is Nothing OrElse TmpNode.Attributes.GetNamedItem("nomoperation").Value.Length = 0 Then

                    ' An item without a plugin name or an operation name is skipped and the rest
                    ' of the file still loads.
                    AddLog("FrmPrinc.OpenFile", "Un élément dans opérations est incorrecte : " & pFileName, NHLog.NHLog.EPrio.Information)
                    Continue For
                End If


                'Insert les infos des options
                Dim TmpPlugin As New ClsPlugIn(ClsPlugIns.PlugIns.Item(TmpNode.Attributes.GetNamedItem("nom").Value), Convert.FromBase64String(TmpNode.InnerText), TmpNode.Attributes.GetNamedItem("nomoperation").Value)

                ' An entry whose plugin cannot be found is skipped with a warning instead of
                ' failing the whole load.
                If TmpPlugin.PlugIn Is Nothing Then
                    AddLog("FrmPrinc.OpenFile", "PlugIn """ & TmpNode.Attributes.GetNamedItem("nom").Value & """ non trouvé.", NHLog.NHLog.EPrio.Avertissement)
                    Continue For
                End If

                itemEl = LVPlugIn.Items.Add(TmpPlugin.Name)
                itemEl.Tag = TmpPlugin
                itemEl.SubItems.Add(TmpPlugin.PlugIn.ToString(TmpPlugin.Options))
            Next

            'Controle qu'on est au bon node : fichiers
            XmlNodeOp = XmlNodeOp.ParentNode.ChildNodes(1)
            ' Exit Try skips the Catch blocks and reaches the restore code below, so both previous
            ' lists come back and the function returns False.
            If XmlNodeOp.Name <> "fichiers" Then
                AddLog("FrmPrinc.OpenFile", "Le fichier """ & pFileName & """ n'a pas la bonne balise fichiers.", NHLog.NHLog.EPrio.Avertissement)
                MdlFriend.MsgBox("Le fichier """ & pFileName & """ n'a pas la bonne balise fichiers.", "Ouverture de fichier", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If

            'Vu que pour la liste de fichiers, il n'y a que les fichiers, pas la peine de faire toutes les vérifications
            LstFile.Items.Clear()
            For Each TmpNode As Xml.XmlElement In XmlNodeOp.ChildNodes
                ' Only "item" elements with a "nom" attribute are read; anything else is logged
                ' and skipped.
                If TmpNode.Name <> "item" OrElse TmpNode.Attributes.GetNamedItem("nom") Is Nothing Then
                    AddLog("FrmPrinc.OpenFile", "Un élément dans fichiers est incorrecte : " & pFileName, NHLog.NHLog.EPrio.Information)
                    Continue For
                End If

                Dim TmpS As String = TmpNode.Attributes.GetNamedItem("nom").Value

                ' Only paths that still exist as a file or a folder are added; missing ones are
                ' logged and dropped, so the loaded list can be shorter than the saved one.
                If TmpS.Length > 0 And (IO.File.Exists(TmpS) Or IO.Directory.Exists(TmpS)) Then
                    LstFile.Items.Add(TmpS)
                Else
                    AddLog("FrmPrinc.OpenFile.Fichiers", "Impossible de trouver le fichier """ & TmpS & """.", NHLog.NHLog.EPrio.Avertissement)
                    Continue For
                End If
            Next

            'Controle
            Control()

            'On a tout réussi, enfin on espère
            Return True

        Catch ex As IO.IOException
            ' After either Catch the lists are put back and the function falls through with no
            ' Return, which gives False, so the caller treats the file as not loaded.
            AddLog("FrmPrinc.OpenFile", "Exception lors de l'accès au fichier """ & pFileName & """ : " & ex.ToString, NHLog.NHLog.EPrio.Avertissement)
            ' After either Catch the code falls through to the restore block below.
            MdlFriend.MsgBox("Erreur lors de l'accès au fichier : " & ex.Message, "Traitement d'image", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            ' Any other error, including a Base64 or cast failure while reading the items, ends up
            ' here and is reported the same way.
            AddLog("FrmPrinc.Openile", "Exception imprévue lors de l'accès au fichier """ & pFileName & """ : " & ex.ToString, NHLog.NHLog.EPrio.Avertissement)
            MdlFriend.MsgBox("le fichier n'a pas pu être enregistré en raison de l'erreur : " & ex.Message, "Traitement d'image", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        'Echec : remise en place des listes
        LVPlugIn.Items.Clear()
        ' The rows are rebuilt from the saved ClsPlugIn objects, so the restored Tags are the same
        ' objects as before the load.
        For Each TmpPlugin As ClsPlugIn In TmpList
            With LVPlugIn.Items.Add(TmpPlugin.Name)
                .Tag = TmpPlugin
                .SubItems.Add(TmpPlugin.PlugIn.ToString(TmpPlugin.Options))
            End With
        Next
        LstFile.Items.Clear()
        ' The saved file entries are restored in their original order.
        LstFile.Items.AddRange(TmpFiles)
        ' Button states are recomputed for the restored lists.
        Control()
    End Function

#End Region

End Class
