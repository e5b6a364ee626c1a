Namespace PlugIn
''' <summary>
''' Interface qu'utilisera le programme pour les plugins
''' </summary>
Public Interface IPlugIn
    ''' <summary>
    ''' Permet de déterminer l'avancement du traitement
    ''' </summary>
    Event Progress As EvtProgress


    ''' <summary>
    ''' Non-zero members are distinct bits (1, 2, 4), so values stay distinguishable if combined.
    ''' Give new members unused powers of two. The crop plugin reports Graphic.
    ''' </summary>
    Enum EPluginType
        ''' <summary>
        ''' Zero is the default of an uninitialised EPluginType field or variable, so a plugin that
        ''' sets nothing reads as NotDefine.
        ''' </summary>
        NotDefine = 0
        Graphic = 1
        FileName = 2
        FileType = 4
    End Enum

    ''' <summary>
    ''' Retourne un controle d'option
    ''' </summary>
    ''' <returns>Controle d'option associé à l'IPlugIn</returns>
    Function GetOptControl() As CtlOption
    ''' <summary>
    ''' Lance le traitement de l'image
    ''' </summary>
    ''' <param name="pImage">Image à traiter</param>
    ''' <param name="pOptions">Options relatives au traitement</param>
    ''' <returns>Image traitée</returns>
    Function DoWork(ByVal pImage As ClsImage, ByVal pOptions() As Byte) As ClsImage
    ''' <summary>
    ''' Auteur de le l'IPlugIn
    ''' </summary>
    ReadOnly Property Author() As String
    ''' <summary>
    ''' Nom de l'IPlugIn
    ''' </summary>
    ReadOnly Property Name() As String
    ''' <summary>
    ''' Description sommaraire de l'IPlugIn
    ''' </summary>
    ReadOnly Property Description() As String
    ''' <summary>
    ''' DInit le type de plugin du plugin
    ''' </summary>
    ReadOnly Property PluginType() As EPluginType
    ''' <summary>
    ''' Retourne une description de l'IPlugIn en fonction des options
    ''' </summary>
    Overloads Function ToString() As String
    ''' <summary>
    ''' Retourne une description de l'IPlugIn en fonction des options
    ''' </summary>
    ''' <param name="pOption">Options relatives au traitement</param>
    ''' <returns>Description de l'IPlugIn</returns>
    Overloads Function ToString(ByVal pOption() As Byte) As String

    ''' <summary>
    ''' Signature de l'evenement d'avancement
    ''' </summary>
    ''' <param name="pSender">Appelant de l'evenement</param>
    ''' <param name="pMax">Nombre total de valeurs</param>
    ''' <param name="pValue">Nombre de valeurs traitées</param>
    Delegate Sub EvtProgress(ByVal pSender As ClsImage, ByVal pMax As Integer, ByVal pValue As Integer)
End Interface
End Namespace
