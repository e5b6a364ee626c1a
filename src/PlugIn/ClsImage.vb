Namespace PlugIn

    ''' <summary>
    ''' Class contenant une image
    ''' </summary>
    Public NotInheritable Class ClsImage

#Region "Champs"
        ''' <summary>
        ''' Image
        ''' </summary>
        Private mPicture As Bitmap
        ''' <summary>
        ''' Nom du fichier contenant l'image ou de l'image pour une image résultante 
        ''' </summary>
        Private mFileName As String

        ''' <summary>
        ''' Format de l'image
        ''' </summary>
        Private mFileType As Drawing.Imaging.ImageFormat
#End Region

#Region "Méthodes"
        ''' <summary>
        ''' Constructeur
        ''' </summary>
        ''' <param name="pImg">Image</param>
        ''' <param name="pFileName">Nom du fichier contenant l'image ou de l'image pour une image résultante </param>
        ''' <param name="pFileType">Format de l'image</param>
        Public Sub New(ByVal pImg As Bitmap, ByVal pFileName As String, ByVal pFileType As Drawing.Imaging.ImageFormat)
            mPicture = pImg
            mFileName = pFileName
            mFileType = pFileType
        End Sub
        ''' <summary>
        ''' Constructeur
        ''' </summary>
        ''' <param name="pModel">Modele</param>
        ''' <param name="pFileType">Format</param>
        Public Sub New(ByVal pModel As ClsImage, ByVal pFileType As Drawing.Imaging.ImageFormat)
            ' The new wrapper holds the same Bitmap object as the model, so pixel changes made
            ' through either one show in both. Only the format is replaced.
            Me.New(pModel.mPicture, pModel.mFileName, pFileType)
        End Sub
        ''' <summary>
        ''' Constructeur
        ''' </summary>
        ''' <param name="pModel">Modele</param>
        ''' <param name="pFileName">Fichier</param>
        Public Sub New(ByVal pModel As ClsImage, ByVal pFileName As String)
            ' The Bitmap is shared with the model, not copied. Only the file name differs.
            Me.New(pModel.mPicture, pFileName, pModel.mFileType)
        End Sub
        ''' <summary>
        ''' Constructeur
        ''' </summary>
        ''' <param name="pModel">Modele</param>
        ''' <param name="pImg">Image</param>
        Public Sub New(ByVal pModel As ClsImage, ByVal pImg As Bitmap)
            ' The file name and format come from the model. The given bitmap is stored as is.
            Me.New(pImg, pModel.mFileName, pModel.mFileType)
        End Sub

        ''' <summary>
        ''' Recupere le fichier contenant l'image
        ''' </summary>
        Public ReadOnly Property Image() As Bitmap
            Get
                Return mPicture
            End Get
        End Property

        ''' <summary>
        ''' Récupère le nom de fichier contenant l'image modifié
        ''' </summary>
        Public ReadOnly Property FileName() As String
            Get
                Return mFileName
            End Get
        End Property

        ''' <summary>
        ''' Recupère le type du fichier contenant l'image modifiée
        ''' </summary>
        Public ReadOnly Property FileType() As System.Drawing.Imaging.ImageFormat
            Get
                Return mFileType
            End Get
        End Property


        Public Shared Operator =(ByVal pObj1 As ClsImage, ByVal pObj2 As ClsImage) As Boolean

            ' Both operands must be non-Nothing, with a non-Nothing format, because their fields
            ' are read directly. The bitmaps are compared by reference, so two wrappers whose
            ' pixels are identical but whose Bitmap objects differ are unequal.
            If pObj1.mFileType.Equals(pObj2.mFileType) _
                AndAlso pObj1.mFileName = pObj2.mFileName _
                AndAlso pObj1.mPicture Is pObj2.mPicture Then
                Return True
            Else
                Return False
            End If
        End Operator

        Public Shared Operator <>(ByVal pObj1 As ClsImage, ByVal pObj2 As ClsImage) As Boolean
            Return Not pObj1 = pObj2
        End Operator

        Public Shared Operator =(ByVal pObj1 As ClsImage, ByVal pObj2 As Object) As Boolean
            ' Nothing or any other type yields False rather than an exception.
            If TypeOf pObj2 Is ClsImage Then
                Return pObj1 = DirectCast(pObj2, ClsImage)
            Else
                Return False
            End If
        End Operator

        Public Shared Operator <>(ByVal pObj1 As ClsImage, ByVal pObj2 As Object) As Boolean
            Return Not pObj1 = pObj2
        End Operator

        Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean
            ' This goes through the Object overload so that Equals and = always agree.
            Return Me = obj
        End Function

        ''' <summary>
        ''' Clone l'image locke (hors interface externe)
        ''' </summary>
        Friend Function Clone() As ClsImage
            ' Only the bitmap is duplicated, so edits to the clone leave the source pixels
            ' untouched. The name and format are carried over.
            Return New ClsImage(DirectCast(mPicture.Clone, Bitmap), mFileName, mFileType)
        End Function
#End Region

    End Class
End Namespace
