' Runs each work routine on its own named background thread and keeps a shared registry of the
' live ones. A thread adds itself to the registry when it starts and removes itself in a Finally
' when its loop ends, then raises ThreadStoped from that same worker thread. Each pass of the loop
' sleeps 500 ms and calls the subclass body; on an exception, the subclass error routine decides
' whether to run the body again. Stopping is cooperative: StopThread and StopAllThreads clear a
' flag the body polls, and only the hurry option aborts a thread still alive after 5 s.
Imports LanvoZo.NHLog.NHLog
Public MustInherit Class ClsBaseThread

#Region "Partie Shared gérant les threads"
    ''' <summary>
    ''' Shared by all instances and raised from the ending worker thread, so handlers run on that
    ''' thread, not on the thread that asked for the stop; a handler exception is logged, not
    ''' propagated.
    ''' </summary>
    Friend Shared Event ThreadStoped As EvtThreadStoped
    Friend Delegate Sub EvtThreadStoped(pSender As ClsBaseThread)
    ''' <summary>
    ''' Objects whose thread has entered SubThread and not yet left it; guarded by SyncLock on the
    ''' list itself.
    ''' </summary>
    Private Shared msLstThread As New List(Of ClsBaseThread)
    ''' <summary>
    ''' Global run switch shared by every instance; the body is called only while both this and the
    ''' instance's mCanRun are True.
    ''' </summary>
    Protected Shared msCanRun As Boolean = True

    Private Shared Sub Add(ByVal pObj As ClsBaseThread)
        SyncLock msLstThread
            msLstThread.Add(pObj)
        End SyncLock
    End Sub

    Private Shared Sub Remove(ByVal pObj As ClsBaseThread)
        SyncLock msLstThread
            msLstThread.Remove(pObj)
        End SyncLock

        ' Raised after removal, so handlers already see a registry without this object.
        Try
            RaiseEvent ThreadStoped(pObj)
        Catch ex As Threading.ThreadAbortException
            'On laisse faire la fin du processus
        Catch ex As Exception
            AddLog("ClsBaseThread.Remove", "Exception non gérée lors de l'event : " & ex.ToString,
                   EPrio.Moyen)
        End Try
    End Sub

    ''' <summary>
    ''' With pWait, stops the first registered thread and waits for it, again and again; each thread
    ''' removes itself when it ends, so the list shrinks until empty, and a failing stop is ignored.
    ''' Without pWait, only the flags are cleared and the call returns at once.
    ''' </summary>
    Friend Shared Sub StopAllThreads(Optional pWait As Boolean = False, Optional pHurry As Boolean = False)
        If pWait Then
            Do While msLstThread.Count > 0
                Try
                    msLstThread(0).StopThread(True, pHurry)
                Catch ex As Exception

                End Try
            Loop
        Else
            ' Stop requests go to a copy so the lock is not held while threads remove themselves
            ' from the real list.
            Dim lLst As New List(Of ClsBaseThread)
            SyncLock msLstThread
                lLst.AddRange(msLstThread)
            End SyncLock
            For Each obj As ClsBaseThread In lLst
                obj.StopThread(False, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns a new list that callers can iterate while threads come and go; Nothing selects every
    ''' object, and IsInstanceOfType also matches subclasses of the given type.
    ''' </summary>
    Friend Shared Function GetObjects(
       ByVal [Object] As Type) As List(Of ClsBaseThread)
        'http://www.developpez.net/forums/d533942/dotnet/langages/vb-net/exploitation-evenements-thread-tools-objet-window/       
        Dim lLst As New List(Of ClsBaseThread)
        SyncLock msLstThread
            For Each lObj As ClsBaseThread In msLstThread
                If [Object] Is Nothing OrElse [Object].IsInstanceOfType(lObj) Then lLst.Add(lObj)
            Next lObj
        End SyncLock
        Return lLst
    End Function

    ''' <summary>
    ''' Finds the object whose worker is the calling thread by matching both ManagedThreadId and
    ''' Name; from any thread not started here it returns Nothing.
    ''' </summary>
    Friend Shared Function GetActThread() As ClsBaseThread
        Dim lActThread As Threading.Thread = Threading.Thread.CurrentThread
        SyncLock msLstThread
            For Each obj As ClsBaseThread In msLstThread
                If obj.mThread.ManagedThreadId = lActThread.ManagedThreadId AndAlso
                    obj.mThread.Name = lActThread.Name Then
                    Return obj
                End If
            Next
        End SyncLock
        Return Nothing
    End Function

#End Region

#Region "Gestion d'un ClsBaseThread"
    Private mThread As Threading.Thread
    Protected mCanRun As Boolean = True
    Protected mHurry As Boolean = False
    ''' <summary>
    ''' When this returns normally the loop ends and the thread stops; it is not called again.
    ''' </summary>
    Protected MustOverride Sub ProSubThread()
    ''' <summary>
    ''' Receives any exception from the body; returning True reruns the body, but only while both
    ''' run flags are still True.
    ''' </summary>
    Protected MustOverride Function ProErrThread(ByVal pEx As Exception) As Boolean

    ''' <summary>
    ''' The thread starts here, before a derived constructor assigns its own fields; each pass
    ''' sleeps 500 ms before the body is called.
    ''' </summary>
    Friend Sub New(ByVal pThreadName As String)
        mThread = New Threading.Thread(New Threading.ThreadStart(AddressOf SubThread))
        mThread.Name = pThreadName
        mThread.Start()
    End Sub

    Private Sub SubThread()
        Dim lThReboot As Boolean = False
        ' Registration happens on the new thread, so just after New returns the object may not yet
        ' appear in GetObjects or StopAllThreads.
        Add(Me)
        ' Le Finally retire aussi un thread arrêté par Abort, dont l'exception est relancée après
        ' le Catch
        Try
            Do
                lThReboot = False
                Try
                    ' Also runs before every restart after an error, so a body that keeps failing
                    ' reruns at most about twice a second.
                    Threading.Thread.Sleep(500)
                    If mCanRun And msCanRun Then
                        ProSubThread()
                    End If
                Catch ex As Exception
                    Try
                        ' And does not short-circuit: ProErrThread is called even after a stop
                        ' request, but a restart happens only if both flags are still True.
                        If ProErrThread(ex) = True And msCanRun And mCanRun Then lThReboot = True
                    Catch ex2 As Exception
                        ' Logs the body's exception ex, not ex2 from the error routine, and the
                        ' thread then ends.
                        AddLog("ClsBaseThread.SubThread", "Erreur non gérée par le thread : " & ex.ToString, EPrio.Moyen)
                    End Try
                End Try
            Loop While lThReboot
        Finally
            Remove(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only clears the flag. The body must poll CanRun to actually stop, unless pHurry leads to an
    ''' abort after 5 s of waiting.
    ''' </summary>
    Friend Sub StopThread(Optional pWait As Boolean = False, Optional pHurry As Boolean = False)
        mHurry = pHurry
        ' A body already running stops only if it polls CanRun; this only prevents further passes.
        Me.mCanRun = False
        If pWait Then
            ' Start of the current 5 s window, reset after each Abort, so a thread that survives
            ' an abort is aborted again every 5 s; e.g. a wait starting at tick 10000 reaches tick
            ' 15100, where 10000 < 10100 holds and Abort is called.
            Dim lTimeout As Integer = Environment.TickCount
            Do While mThread IsNot Nothing AndAlso mThread.IsAlive
                If pHurry AndAlso lTimeout < Environment.TickCount - 5000 Then
                    lTimeout = Environment.TickCount
                    mThread.Abort()
                Else
                    ' Without pHurry this wait has no limit; DoEvents keeps the calling thread's
                    ' message loop serviced meanwhile.
                    Application.DoEvents()
                    Threading.Thread.Sleep(100)
                End If
            Loop
        End If
        GC.Collect()
    End Sub

    Friend ReadOnly Property IsRun As Boolean
        Get
            If mThread Is Nothing OrElse mThread.IsAlive = False Then Return False Else Return True
        End Get
    End Property

#End Region

End Class

Friend NotInheritable Class ClsDelegateThread(Of TParam)
    Inherits ClsBaseThread

    Private mParam As TParam
    Public Delegate Sub SubThreadProc(pThread As ClsDelegateThread(Of TParam), pParams As TParam)
    Private mSubThread As ClsDelegateThread(Of TParam).SubThreadProc

    Public Delegate Function ErrThread(pThread As ClsDelegateThread(Of TParam), pParams As TParam, pEx As Exception) As Boolean
    Private mErrThread As ClsDelegateThread(Of TParam).ErrThread

    Public Sub New(ByVal pThreadName As String,
                   ByVal pSubThread As ClsDelegateThread(Of TParam).SubThreadProc,
                   ByVal pErrThread As ClsDelegateThread(Of TParam).ErrThread,
                   ByVal pParam As TParam)
        MyBase.New(pThreadName)
        mParam = pParam
        mSubThread = pSubThread
        mErrThread = pErrThread
        ' Or evaluates both tests; a Nothing delegate clears mCanRun, so the already started
        ' thread sleeps once and exits without calling the body, and the constructor then throws.
        If mSubThread Is Nothing Or mErrThread Is Nothing Then
            StopThread(False, False) 'Marque le thread comme inutilisable
            Throw New ArgumentException("Un paramètres a une valeur null (Nothing en Visual Basic)")
        End If
    End Sub

    Protected Overrides Sub ProSubThread()
        mSubThread(Me, mParam)
    End Sub

    Protected Overrides Function ProErrThread(pEx As Exception) As Boolean
        Return mErrThread(Me, mParam, pEx)
    End Function

    ''' <summary>
    ''' Bodies poll this during long work to honour StopThread or the global switch.
    ''' </summary>
    Friend ReadOnly Property CanRun() As Boolean
        Get
            Return Me.mCanRun And ClsBaseThread.msCanRun
        End Get
    End Property

    ''' <summary>
    ''' True when the current stop was requested with pHurry; with a waiting stop, the thread is
    ''' aborted if it is still alive after 5 s.
    ''' </summary>
    Friend ReadOnly Property Hurry() As Boolean
        Get
            Return Me.mHurry
        End Get
    End Property

    ''' <summary>
    ''' The object handed to the constructor, passed to both delegates on every call.
    ''' </summary>
    Friend ReadOnly Property Param() As TParam
        Get
            Return mParam
        End Get
    End Property

End Class

''' <summary>
''' Same as the generic version without the parameter; its delegates receive only the thread object.
''' </summary>
Friend NotInheritable Class ClsDelegateThread
    Inherits ClsBaseThread

    Public Delegate Sub SubThreadProc(pThread As ClsDelegateThread)
    Private mSubThread As ClsDelegateThread.SubThreadProc

    Public Delegate Function ErrThread(pThread As ClsDelegateThread, pEx As Exception) As Boolean
    Private mErrThread As ClsDelegateThread.ErrThread

    Public Sub New(ByVal pThreadName As String,
                   ByVal pSubThread As ClsDelegateThread.SubThreadProc,
                   ByVal pErrThread As ClsDelegateThread.ErrThread)
        MyBase.New(pThreadName)
        mSubThread = pSubThread
        mErrThread = pErrThread
        If mSubThread Is Nothing Or mErrThread Is Nothing Then
            StopThread(False, False) 'Marque le thread comme inutilisable
            Throw New ArgumentException("Un paramètres a une valeur null (Nothing en Visual Basic)")
        End If
    End Sub

    Protected Overrides Sub ProSubThread()
        mSubThread(Me)
    End Sub

    Protected Overrides Function ProErrThread(pEx As Exception) As Boolean
        Return mErrThread(Me, pEx)
    End Function

    Public ReadOnly Property CanRun() As Boolean
        Get
            Return Me.mCanRun And ClsBaseThread.msCanRun
        End Get
    End Property

    Public ReadOnly Property Hurry() As Boolean
        Get
            Return Me.mHurry
        End Get
    End Property

End Class
