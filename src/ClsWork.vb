Imports System.Threading
Imports System.Collections.Generic
Imports System.Drawing.Imaging

Imports TraitementImage.PlugIn

''' <summary>
''' Cette class représente le thread de travail qui controle la file de fichier rempli lors du parcour des répertoire et la chaine de traitement
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class ClsWork
  Inherits ClsBaseThread
#Region "Décléation"
  ''' <summary>
  ''' Chaine de traitement
  ''' </summary>
  ''' <remarks></remarks>
  Private mOpLst As List(Of ClsPlugIn) = Nothing

  ''' <summary>
  ''' Queue de fichier à traiter
  ''' </summary>
  ''' <remarks></remarks>
  Private mFileQueue As Queue(Of String) = Nothing


  ''' <summary>
  ''' Queue des fichiers déjà traités
  ''' </summary>
  ''' <remarks></remarks>
  Private mFileQueueDone As New Queue(Of String)

  ''' <summary>
  ''' Nombre de thread de traitement simultané maximum
  ''' </summary>
  ''' <remarks></remarks>
  Private mMaxNbThread As Integer = 0

  ''' <summary>
  ''' Liste de thread de traitement
  ''' </summary>
  ''' <remarks></remarks>
  Private mThList As New List(Of ClsWorkThread)

    ''' <summary>
    ''' Délégué de l'event de nouveau fichier
    ''' </summary>
    ''' <param name="pSender"></param>
    ''' <param name="pNew"></param>
    ''' <remarks></remarks>
    Public Delegate Sub EvtNewFile(ByVal pSender As ClsWork, ByVal pNew As ClsWorkThread)

    ''' <summary>
    ''' Levé lorsqu'un nouveau fichier est à traiter
    ''' </summary>
    ''' <remarks></remarks>
    Public Event NewFile As EvtNewFile

#End Region
#Region "New"
    ''' <summary>
    ''' Constructeur de la class:
    ''' Prend la chaine de traitement et la file de fichier à traiter
    ''' </summary>
    ''' <param name="pOpList">Chaine de traitement dans l'ordre d'application</param>
    ''' <param name="pFileQueue">File de fichier à traiter</param>
    ''' <param name="pMaxNbThread">Nombre de thread de traitement simultané</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pOpList As List(Of ClsPlugIn), ByVal pFileQueue As Queue(Of String), Optional ByVal pMaxNbThread As Integer = 1)
        ' The base receives only a display name for this master thread.
        MyBase.New("Thread maitre des opérations")

        pMaxNbThread = 1

        ' The parameter is reassigned to 1 just above, so at most one file is processed at a time,
        ' whatever the caller passes.
        Me.mMaxNbThread = pMaxNbThread

        Me.mOpLst = pOpList
        Me.mFileQueue = pFileQueue
    End Sub
#End Region
    ''' <summary>
    ''' Procedure de traitement du thread de travail
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ProSubThread()

        'On attend que le thread de travail soit démarré
        While (Me.mOpLst Is Nothing Or Me.mFileQueue Is Nothing) And Me.mCanRun And ClsBaseThread.msCanRun
            Thread.Sleep(10)
        End While

        ' Dispatch stops when the queue is empty or this thread is asked to stop. Files still
        ' queued at that point are never started.
        While Me.mFileQueue.Count > 0 And Me.mCanRun
            'On attend qu'un thread soit libre pour commencer le traitement
            If mThList.Count >= Me.mMaxNbThread Then
                ' All slots are busy, so the pause keeps this loop from spinning before it looks
                ' for finished workers.
                Thread.Sleep(10)
                'Si il n'y a pas de thread de traitement de disponible
                'On parcours la liste de thread de traitement pour faire le ménage
                '---Synchronisation de l'accès à la liste de thread
                SyncLock Me.mThList
                    ' Workers remove themselves from mThList in their ThreadStoped handler under
                    ' the same lock. Taking the lock keeps the two cleanups from interleaving.
                    Dim i As Integer
                    For i = 0 To Me.mThList.Count - 1
                        ' The For upper bound is evaluated once. After a RemoveAt, indices past
                        ' the new count must be skipped.
                        If i >= Me.mThList.Count Or i < 0 Then
                            Continue For
                        End If

                        'S'il n'est plus en cours
                        If Me.mThList(i).IsRun = False Then
                            Me.mThList.RemoveAt(i)
                            ' Setting i to -1 restarts the scan at index 0 on Next, because
                            ' removing an item shifts every later index down by one.
                            i = -1
                        End If
                    Next
                End SyncLock
                '---Fin de synchronisation de l'accès à la liste de thread
            Else
                'Si il y a un thread disponible
                'On créer un thread pour l'opération
                Dim act As String = Me.mFileQueue.Dequeue
                ' The worker keeps a reference to this parent to read the plugin chain and to
                ' remove itself from mThList.
                Dim thAct As New ClsWorkThread(act, Me)
                SyncLock Me.mThList
                    Me.mThList.Add(thAct)
                End SyncLock

                ' A file counts as done as soon as it is dispatched, not when its processing ends.
                ' ActNumFile therefore runs ahead of the actual work.
                Me.mFileQueueDone.Enqueue(act)

                Try
                    ' The subscriber receives the new worker before anything else touches it. An
                    ' ObjectDisposedException, for example from a closed form, is ignored
                    ' silently. Other exceptions are only logged, so dispatch goes on.
                    RaiseEvent NewFile(Me, thAct)
                Catch ex As ObjectDisposedException ' : Exception lorsque l'objet a été disposé
                Catch ex As Exception
                    Call LanvoZo.NHLog.NHLog.AddLog("ClsWork.ProSubThread", "Exception lors de l'event NewFile : " & ex.ToString, LanvoZo.NHLog.NHLog.EPrio.Information)
                End Try
            End If
        End While

        ' The loop ends only when every worker has removed itself from mThList. When stopping, the
        ' first entry is stopped each pass. Once it is removed, the next worker becomes index 0.
        While Me.mThList.Count > 0
            'Il un restes des opérations.on s'assure que chacun d'entre eux s'arrête
            If Me.mCanRun = False Then
                ' Le premier est pris sous le verrou : il peut se retirer entre le test et l'index
                Dim lTh As ClsWorkThread = Nothing
                SyncLock Me.mThList
                    If Me.mThList.Count > 0 Then lTh = Me.mThList(0)
                End SyncLock
                If lTh IsNot Nothing Then lTh.StopThread(True, False)
            End If
            Thread.Sleep(10)
        End While

    End Sub

    ''' <summary>
    ''' Procedure de gestion d'erreur non géré du thread de travail
    ''' </summary>
    ''' <param name="pEx">Exception non gérée</param>
    ''' <returns>True pour tuer le thread</returns>
    ''' <remarks></remarks>
    Protected Overrides Function ProErrThread(ByVal pEx As System.Exception) As Boolean

    End Function

    Public ReadOnly Property ActMaxFile() As Integer
        Get
            ' The total is the files left plus the files dispatched. For example, 7 queued and 3
            ' dispatched give 10.
            Return Me.mFileQueue.Count + Me.mFileQueueDone.Count
        End Get
    End Property
    Public ReadOnly Property ActNumFile() As Integer
        Get
            Return Me.mFileQueueDone.Count
        End Get
    End Property

    Public ReadOnly Property NextFile() As String
        Get
            If Me.mFileQueue.Count > 0 Then
                Return Me.mFileQueue.Peek
            Else
                ' An empty string means no file is left to dispatch.
                Return ""
            End If
        End Get
    End Property

#Region "Class thread de traitement"
    ''' <summary>
    ''' Class représentant le thread de traitement d'un fichier
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ClsWorkThread
        Inherits ClsBaseThread

#Region "Déclaration"
        ''' <summary>
        ''' Nom de fichier à traiter
        ''' </summary>
        ''' <remarks></remarks>
        Private mFileName As String = ""

        ''' <summary>
        ''' Class parent chargé de fournir la chaine de traitement
        ''' </summary>
        ''' <remarks></remarks>
        Private mParent As ClsWork = Nothing

        ''' <summary>
        ''' Plugin actuellement en cours
        ''' </summary>
        ''' <remarks></remarks>
        Private WithEvents mActPlug As ClsPlugIn = Nothing

        ''' <summary>
        ''' Image actuellement en cours de traitement
        ''' </summary>
        ''' <remarks></remarks>
        Private mActImage As ClsImage = Nothing

        ''' <summary>
        ''' Queue contenant les Args d'event renvoyé par les opérations
        ''' </summary>
        ''' <remarks></remarks>
        Private mEvtQueue As New Queue(Of ProgressEventArgs)

        ''' <summary>
        ''' Thread chargé de gérer le déclanchement des events
        ''' </summary>
        ''' <remarks></remarks>
        Private mEvtThread As ClsDelegateThread = Nothing

        ''' <summary>
        ''' Class contenant les arguments passé en parametre par les event de progression
        ''' </summary>
        ''' <remarks></remarks>
        Public Class ProgressEventArgs
            Inherits System.EventArgs

            ''' <summary>
            ''' This holds one progress report: the plugin, its step max and value, the image, and
            ''' the plugin's zero-based position in the chain.
            ''' </summary>
            Private mPlug As ClsPlugIn
            Private mMax As Integer
            Private mValue As Integer
            Private mImage As ClsImage
            Private mIndexPlug As Integer

            Sub New(ByVal pPlug As ClsPlugIn, ByVal pMax As Integer, ByVal pValue As Integer, ByVal pImage As ClsImage, ByVal pIndexPlug As Integer)
                Me.mPlug = pPlug
                Me.mMax = pMax
                Me.mValue = pValue
                Me.mImage = pImage
                Me.mIndexPlug = pIndexPlug
            End Sub

            Public ReadOnly Property Plug() As ClsPlugIn
                Get
                    Return Me.mPlug
                End Get
            End Property
            Public ReadOnly Property Max() As Integer
                Get
                    Return Me.mMax
                End Get
            End Property

            Public ReadOnly Property Value() As Integer
                Get
                    Return Me.mValue
                End Get
            End Property

            Public ReadOnly Property Image() As ClsImage
                Get
                    Return Me.mImage
                End Get
            End Property

            Public ReadOnly Property IndexPlug() As Integer
                Get
                    Return Me.mIndexPlug
                End Get
            End Property
        End Class


        ''' <summary>
        ''' Event de progression
        ''' </summary>
        ''' <remarks></remarks>
        Public Event Progress As EventHandler(Of ProgressEventArgs)
#End Region
#Region "New"
        ''' <summary>
        ''' Constructeur, demande le nom du fichier à traiter et la class parent chargé de l'exécution
        ''' </summary>
        ''' <param name="pFileName">Nom de fichier à traiter</param>
        ''' <param name="pParent">Class parent chargé de l'exécution</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal pFileName As String, ByVal pParent As ClsWork)

            'Création du thread en non d'enumertion automatique
            MyBase.New("Traitement du fichier : " & pFileName)


            Me.mFileName = pFileName
            Me.mParent = pParent

            'Construction du thread de gestion des event de progression
            Me.mEvtThread = New ClsDelegateThread("Event du thread de traitement du fichier : " & pFileName, AddressOf SubThread, AddressOf ErrThread)
        End Sub

#End Region

        ''' <summary>
        ''' Procedure de traitement du thread de travail
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub ProSubThread()


            'On attend que le parent soit chargé
            While Me.mParent Is Nothing And Me.mCanRun And ClsBaseThread.msCanRun
                ' mParent is set in the constructor, so this wait only matters if that assignment
                ' is skipped. The loop also ends when a stop is requested.
                Thread.Sleep(10)
            End While

            If Me.mCanRun Then

                ' A Bitmap built from a file keeps that file open until the bitmap is disposed.
                ' This matters for the delete before saving.
                Dim img As New Bitmap(Me.mFileName)


                Dim iACt As ImageFormat
                Dim finfo As System.IO.FileInfo = New System.IO.FileInfo(Me.mFileName)

                ' Unknown extensions map to PNG, but the original file name is kept for saving.
                Select Case finfo.Extension.TrimStart("."c).ToLower
                    Case "bmp"
                        iACt = ImageFormat.Bmp
                    Case "gif"
                        iACt = ImageFormat.Gif
                    Case "ico"
                        iACt = ImageFormat.Icon
                    Case "jpg", "jpeg"
                        iACt = ImageFormat.Jpeg
                    Case "png"
                        iACt = ImageFormat.Png
                    Case "tiff", "tif"
                        iACt = ImageFormat.Tiff
                    Case "wmf"
                        iACt = ImageFormat.Wmf
                    Case Else
                        iACt = ImageFormat.Png
                End Select

                ' The save below uses the name and format carried by the final ClsImage, not
                ' mFileName and iACt directly.
                Dim old As New ClsImage(img, Me.mFileName, iACt)

                'On applique toutes les opérations au fichier en cours
                Dim imgOp As ClsImage = old  ' Image redimensionné
                ' Plugins run in list order, and each one receives the image returned by the
                ' previous one.
                For i As Integer = 0 To Me.mParent.mOpLst.Count - 1

                    'Hyp : La class ClsImage contient(ou referenece) la nouvel image traité. Si lors du traitement le champs image
                    'dans ClsImage.Image est modifié, il faut alors redonner ce champs à la class ClsImage

                    Me.mActPlug = Me.mParent.mOpLst(i)
                    'Affectation de l'évent de progression
                    Me.mActImage = imgOp

                    ' mActImage is set before the call, so Progress events raised during DoWork
                    ' for this image pass the filter in mActPlug_Progress.
                    imgOp = Me.mActPlug.PlugIn.DoWork(imgOp, Me.mActPlug.Options)

                    ' When a plugin returns a new bitmap, the previous one is disposed, and old
                    ' tracks the latest. Only one intermediate bitmap stays alive. This also
                    ' releases the source file once the first replacement happens.
                    If imgOp.Image Is old.Image = False Then
                        old.Image.Dispose()
                        old = imgOp
                    End If

                    ' Cancellation is checked only between plugins. A running plugin always
                    ' finishes its DoWork.
                    If Me.mCanRun = False Then
                        'Il faut sortir tout de suite
                        Exit For
                    End If
                Next

                'Fin de l'utilisation du plugin
                Me.mActPlug = Nothing

                'Il faut enregistrer l'image sauf si tout a été annulé
                If Me.mCanRun = True Then

                    'Effacement du fichier
                    If System.IO.File.Exists(imgOp.FileName) Then
                        'Il arrive parfois que l'on ai une "file in use excetion" et je ne sais pas d'ou elle vient
                        'C'est pourquoi à la place d'un lance un code "sale" qui ne dois pas couter cher en ressou
                        'puisqu'il ne sert qu'en cas d'erreur persistante

                        For i As Integer = 0 To 2
                            ' There are three attempts. Between them, a collection and a finalizer
                            ' pass can release handles held by unreferenced images. Passes after a
                            ' successful delete do nothing, because deleting a missing file does
                            ' not throw.
                            Try
                                System.IO.File.Delete(imgOp.FileName)
                            Catch ex As Exception
                                GC.Collect()
                                GC.WaitForPendingFinalizers()

                            End Try
                        Next

                    End If

                    ' The target folder comes from the final image's file name. It is created when
                    ' missing so that Save does not fail on the path.
                    If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(imgOp.FileName)) = False Then
                        'Le dossier de sauvegarde du fichier n'existe pas on le créer
                        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(imgOp.FileName))
                    End If

                    ' The file is saved in the format chosen from the extension unless a plugin
                    ' changed FileType.
                    imgOp.Image.Save(imgOp.FileName, imgOp.FileType)
                End If

                'Libération de l'image finale, enregistrée ou non
                imgOp.Image.Dispose()
            End If

            'la sous routine à fini. On arrete le thread chargé de gérer les events de progression
            Me.mEvtThread.StopThread(True, True)
        End Sub

        ''' <summary>
        ''' Procedure de gestion d'erreur non géré du thread de travail
        ''' </summary>
        ''' <param name="pEx">Exception non gérée</param>
        ''' <returns>True pour tuer le thread</returns>
        ''' <remarks></remarks>
        Protected Overrides Function ProErrThread(ByVal pEx As System.Exception) As Boolean

            ' A ThreadAbortException comes from stopping the thread and is not reported. Any other
            ' exception is shown in a message box from this worker thread.
            If Not TypeOf pEx Is System.Threading.ThreadAbortException Then
                MessageBox.Show(String.Concat("Une exception est survenue lors des opérations(fichier : """, Me.mFileName, """) : ", vbCrLf, pEx.ToString), "Erreur non gérée dans le thread de traitement", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'Arret du plug
            Me.mActPlug = Nothing

            'Arret du thread de gestion des events
            Me.mEvtThread.StopThread(True, True)

        End Function

        ''' <summary>
        ''' Sous procedure du thread de gestion des event de progression
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SubThread(ByVal pThread As ClsDelegateThread)
            ' This loop follows the worker's mCanRun and the event thread's own flag. It
            ' therefore ends when the worker or the event thread is stopped.
            While Me.mCanRun And ClsBaseThread.msCanRun And pThread.CanRun

                If mEvtQueue.Count > 0 Then
                    'Un event est arrivé
                    'evalue le dernier arrivé
                    Dim lastEvt As ProgressEventArgs


                    Try
                        ' The queue is drained and only the newest report is kept. Reports that
                        ' arrive faster than the display pause are dropped.
                        SyncLock Me.mEvtQueue
                            Do
                                lastEvt = Me.mEvtQueue.Dequeue
                            Loop Until Me.mEvtQueue.Count < 1
                        End SyncLock

                        'Et on le déclench si il existe bien sur
                        RaiseEvent Progress(Me, lastEvt)
                    Catch ex As System.Threading.ThreadAbortException
                        'Le thread a été annulé... depuis le thread principial          
                        Exit While
                    Catch ex As Exception
                        'On ignore les exception liés à la gestion des events
                        Call LanvoZo.NHLog.NHLog.AddLog("ClsWorkThread.SubThread", "Exception dans la gestion de l'event de rafraichissement : " & ex.ToString, LanvoZo.NHLog.NHLog.EPrio.Erreur)
                    End Try

                    'Permet de limiter le rafraichissement de la progression
                    System.Threading.Thread.Sleep(240)

                Else
                    ' This idles while no report is waiting.
                    Application.DoEvents()
                    Thread.Sleep(10)
                End If

            End While
        End Sub

        ''' <summary>
        ''' Gestionnaire d'erreur non géré du thread de gestion des events de progression
        ''' </summary>
        ''' <param name="pThread">Thread de traitement correspondant</param>
        ''' <param name="pEx">Exception non géré</param>
        ''' <returns>
        ''' True pour tuer le thread de ProcessEventProgress. non kill le thread de ProcessEventProgress ne provoquera pas son
        ''' arret au prochain cycle de sub thread
        ''' </returns>
        ''' <remarks></remarks>
        Private Function ErrThread(ByVal pThread As ClsDelegateThread, ByVal pEx As Exception) As Boolean

            ' Every exception yields False, so errors in progress reporting never ask to end the
            ' event thread.
            If TypeOf pEx Is Threading.ThreadAbortException Then
                Return False
            End If
            'On ignore les autres erreurs dans la gestiont des events de progression
            Return False
        End Function

        ''' <summary>
        ''' Lorsque le thread se termine, il supprime sa référence de la liste des thread en cours dans le parent
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ClsWorkThread_ThreadStoped(ByVal pSender As ClsBaseThread) Handles Me.ThreadStoped
            ' ThreadStoped est partagé par tous les threads : seul l'arrêt de celui-ci le retire
            If pSender IsNot Me Then Exit Sub
            'Thread terminé On enléve toute les références
            SyncLock mParent.mThList
                ' This uses the same lock the parent takes while pruning finished workers.
                Me.mParent.mThList.Remove(Me)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Lorsque le plugin envoie un event de progression cette sous routine vérifie si il agit du traitement en cours,
        ''' et le cas echeant enregistre l'args dans une queue chargé de gérer la synchronisation entre le thread de travail et
        ''' le thread d'event de progression
        ''' </summary>
        ''' <param name="pMax">Valeur max de la progression</param>
        ''' <param name="pValue">Valeur actuelle de la progression</param>
        ''' <remarks></remarks>
        Private Sub mActPlug_Progress(ByVal pSender As ClsImage, ByVal pMax As Integer, ByVal pValue As Integer) Handles mActPlug.Progress
            ' Reports for any image other than the one being processed are ignored. IndexOf gives
            ' the zero-based position that the panel shows plus one.
            If pSender Is Me.mActImage Then
                'Il s'agit bien du fichier en cours de traitement on enqueue le plug à l'origine de cette progression
                SyncLock Me.mEvtQueue
                    Me.mEvtQueue.Enqueue(New ProgressEventArgs(Me.mActPlug, pMax, pValue, pSender, Me.mParent.mOpLst.IndexOf(Me.mActPlug)))
                End SyncLock
            End If
        End Sub
    End Class
#End Region

End Class
