' Discovers image-processing plug-ins and pairs a chosen one with its stored options. ClsPlugIns
' loads every DLL in the application folder and scans them, with the running assembly, for classes
' implementing an interface named IPlugIn. It keeps one instance of each such class in a shared
' list that is built when the class is first used. ClsPlugIn holds one plug-in with its option
' bytes and a name, runs it on an image through DoWork and relays its Progress event.
Imports TraitementImage.PlugIn
Friend NotInheritable Class ClsPlugIn
    'Objet non créer par ClsPlugIns mais par une classe cliente
    'Stocke une option définit pour le traitement d'image

    Private WithEvents mPlugIn As IPlugIn
    ''' <summary>
    ''' Opaque to this class; DoWork hands them unchanged to the plug-in.
    ''' </summary>
    Private mOptions As Byte()
    Private mName As String
    Public Event Progress As IPlugIn.EvtProgress

    Public Sub New(pPlugIn As IPlugIn, pOptions As Byte(), pName As String)
        mPlugIn = pPlugIn
        mOptions = pOptions
        mName = pName
    End Sub

    Public ReadOnly Property PlugIn() As IPlugIn
        Get
            Return mPlugIn
        End Get
    End Property

    Public Property Options() As Byte()
        Get
            ' Never returns Nothing; the getter and the setter both turn a missing array into an
            ' empty one.
            If mOptions Is Nothing Then mOptions = New Byte() {}
            Return mOptions
        End Get
        Set(ByVal value As Byte())
            'Gére source Nothing
            mOptions = value
            If mOptions Is Nothing Then mOptions = New Byte() {}
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Function DoWork(pImage As ClsImage) As ClsImage
        ' Reads the field rather than Options, so it passes whatever the constructor or setter
        ' stored.
        Return mPlugIn.DoWork(pImage, mOptions)
    End Function

    ''' <summary>
    ''' Re-raised with the same arguments; when several wrappers hold the same plug-in object, each
    ''' one relays every progress event of that object.
    ''' </summary>
    Private Sub mPlugIn_Progress(pSender As ClsImage, pMax As Integer, pValue As Integer) Handles mPlugIn.Progress
        RaiseEvent Progress(pSender, pMax, pValue)
    End Sub
End Class

Friend NotInheritable Class ClsPlugIns
    Implements IEnumerable(Of IPlugIn)

    Private mPlugins As New List(Of IPlugIn)

    ''' <summary>
    ''' Created when the class is first used, so the first access to PlugIns runs a full scan of the
    ''' folder.
    ''' </summary>
    Private Shared msPlugins As New ClsPlugIns
    Public Shared ReadOnly Property PlugIns() As ClsPlugIns
        Get
            Return msPlugins
        End Get
    End Property

    Public Sub New()
        'Cherche les assembly et rempli mPlugins
        Init()
    End Sub

    ''' <summary>
    ''' Can be called again to rebuild the list with fresh instances; wrappers keep the plug-in
    ''' objects they already hold.
    ''' </summary>
    Public Sub Init()
        'Rempli mPlugins
        Dim lLstDll As New List(Of String)(System.IO.Directory.GetFiles(Application.StartupPath, "*.dll"))
        Dim lLstAssembly As New List(Of Reflection.Assembly)
        lLstAssembly.Add(Reflection.Assembly.GetExecutingAssembly)

        'Load won't find it if it has already been loaded.
        'http://social.msdn.microsoft.com/Forums/fr-FR/a19b7fcc-c249-44e1-a7ab-26acae5ac185/appdomaincurrentdomainload-ne-trouve-pas-un-assembly-qui-a-t-charg-avec-loadfile?forum=vbfr
        For Each lFile As String In lLstDll
            Try
                ' LoadFrom fails on files that are not .NET assemblies; these are logged at Debug
                ' priority and skipped.
                Dim lAssembly As Reflection.Assembly = System.Reflection.Assembly.LoadFrom(lFile)
                lLstAssembly.Add(lAssembly)
            Catch ex As Exception
                LanvoZo.NHLog.NHLog.AddLog("ClsPlugIns.Init", "Exception lors du chargement de l'assembly """ & lFile & """ : " & ex.ToString,
                                     LanvoZo.NHLog.NHLog.EPrio.Debug)
            End Try
        Next

        SyncLock mPlugins '#######################################################
            mPlugins.Clear()

            For Each lAssembly As Reflection.Assembly In lLstAssembly
                Try
                    ' GetTypes throws when some types cannot be loaded; the outer Catch then skips
                    ' the whole assembly.
                    For Each lType As Type In lAssembly.GetTypes
                        Try
                            If lType.IsClass Then
                                ' Matches by interface name, ignoring case, so a same-named
                                ' interface from another namespace also passes; the CType below
                                ' then fails and is logged.
                                If lType.GetInterface("IPlugIn", True) IsNot Nothing Then
                                    Try
                                        ' CreateInstance by full type name needs a public
                                        ' parameterless constructor; abstract classes and classes
                                        ' without one fail here and are only logged.
                                        mPlugins.Add(CType(lAssembly.CreateInstance(lType.ToString), IPlugIn))
                                    Catch ex As Exception
                                        LanvoZo.NHLog.NHLog.AddLog("ClsPlugIns.Init", "Exception lors de la création de l'instance du type """ & lType.ToString & """ : " & ex.ToString,
                                                         LanvoZo.NHLog.NHLog.EPrio.Moyen)
                                    End Try
                                End If
                            End If
                        Catch ex As Exception
                            LanvoZo.NHLog.NHLog.AddLog("ClsPlugIns.Init", "Exception non gérée : " & ex.ToString,
                                         LanvoZo.NHLog.NHLog.EPrio.Moyen)
                        End Try
                    Next lType
                Catch ex As Exception
                    LanvoZo.NHLog.NHLog.AddLog("ClsPlugIns.Init", "Exception non gérée : " & ex.ToString,
                                 LanvoZo.NHLog.NHLog.EPrio.Moyen)
                End Try
            Next

        End SyncLock '#######################################################
    End Sub

    Public Function GetEnumerator() As System.Collections.Generic.IEnumerator(Of IPlugIn) Implements System.Collections.Generic.IEnumerable(Of IPlugIn).GetEnumerator
        ' Enumerates the shared list itself, not a copy.
        Return mPlugins.GetEnumerator
    End Function

    Public Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return mPlugins.GetEnumerator
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return mPlugins.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(pIndex As Integer) As IPlugIn
        Get
            ' Indexes follow discovery order: types from the executing assembly first, then those
            ' from each DLL in the order Directory.GetFiles returned the files.
            Return mPlugins(pIndex)
        End Get
    End Property

    Default Public ReadOnly Property Item(pName As String) As IPlugIn
        'Renvoi Nothing si non trouvé
        Get
            SyncLock mPlugins
                For Each lItem As IPlugIn In mPlugins
                    ' Returns the first plug-in with that Name, so a duplicate name hides any
                    ' later plug-in that has it.
                    If lItem.Name = pName Then Return lItem
                Next

            End SyncLock
            Return Nothing
        End Get
    End Property
End Class
