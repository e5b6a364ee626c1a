Imports TraitementImage.PlugIn

''' <summary>
''' Plug-in d'essai hors du programme : sa DLL (celle des tests) est posée à côté de TraitementImage.exe
''' </summary>
Public Class PlugInExterne
    Implements IPlugIn

    ''' <summary>
    ''' Declared only to satisfy IPlugIn; nothing in this class raises it.
    ''' </summary>
    Public Event Progress As IPlugIn.EvtProgress Implements IPlugIn.Progress

    Public ReadOnly Property Author As String Implements IPlugIn.Author
        Get
            Return "Tests"
        End Get
    End Property

    ''' <summary>
    ''' The work file in PlugInExterneTrouveEtExecute names the operation by this value, so renaming
    ''' it changes what the program has to find.
    ''' </summary>
    Public ReadOnly Property Name As String Implements IPlugIn.Name
        Get
            Return "Plug externe"
        End Get
    End Property

    Public ReadOnly Property Description As String Implements IPlugIn.Description
        Get
            Return "Peint l'image en vert"
        End Get
    End Property

    Public ReadOnly Property PluginType As IPlugIn.EPluginType Implements IPlugIn.PluginType
        Get
            Return IPlugIn.EPluginType.Graphic
        End Get
    End Property

    ''' <summary>
    ''' Clears the bitmap held by pImage to Color.Lime in place and returns the same ClsImage,
    ''' whatever pOptions holds; the command-line test looks for this lime in the output file.
    ''' </summary>
    Public Function DoWork(pImage As ClsImage, pOptions() As Byte) As ClsImage Implements IPlugIn.DoWork
        Using tG As Graphics = Graphics.FromImage(pImage.Image)
            tG.Clear(Color.Lime)
        End Using
        Return pImage
    End Function

    ''' <summary>
    ''' A bare CtlOption with no settings, since DoWork reads no options.
    ''' </summary>
    Public Function GetOptControl() As CtlOption Implements IPlugIn.GetOptControl
        Return New CtlOption
    End Function

    Public Overrides Function ToString() As String Implements IPlugIn.ToString
        Return Name
    End Function

    ''' <summary>
    ''' Gives the same description for any options, so the operation list shows one fixed text for
    ''' this plug-in.
    ''' </summary>
    Public Overloads Function ToString(pOption() As Byte) As String Implements IPlugIn.ToString
        Return Description
    End Function
End Class
