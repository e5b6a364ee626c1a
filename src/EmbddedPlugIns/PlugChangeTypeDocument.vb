' Sets the image format a file will be saved in. The options hold the UTF-8 name of a format.
' GetImageType maps that name, ignoring case, to a System.Drawing ImageFormat; DoWork passes the
' format to a new image, and ToString(pOption) reports it. The option control sends the ToString
' of the selected ImageFormat, such as Jpeg.
Imports System.Drawing.Imaging

Imports System.IO

Namespace EmbddedPlugIns
Friend NotInheritable Class PlugChangeTypeDocument
	Implements PlugIn.IPlugIn

#Region "Propriétés"
	Public ReadOnly Property Author As String Implements PlugIn.IPlugIn.Author
		Get
			Return "Jean Exemple, contact@mail.example (Fr/En)"
		End Get
	End Property

	Public ReadOnly Property Description As String Implements PlugIn.IPlugIn.Description
		Get
			Return "Ce plugin est destiné à changer le type du document enregistrer"
		End Get
	End Property

	Public ReadOnly Property Name As String Implements PlugIn.IPlugIn.Name
		Get
			Return "Change file type"
		End Get
	End Property
#End Region

#Region "Fonctions"
	Public Function DoWork(pImage As PlugIn.ClsImage, pOptions() As Byte) As PlugIn.ClsImage Implements PlugIn.IPlugIn.DoWork
		' Any exception while building the new image returns the original image, including the
		' ArgumentNullException from decoding a null array.
		Try
			Return New PlugIn.ClsImage(pImage, GetImageType(pOptions))
		Catch ex As Exception
			Return pImage
		End Try
	End Function

	Public Function GetOptControl() As PlugIn.CtlOption Implements PlugIn.IPlugIn.GetOptControl
		Return New PlugChangeTypeDocumentCtl
	End Function

	Public Overrides Function ToString() As String Implements PlugIn.IPlugIn.ToString
		Return Name
	End Function

	Public Overloads Function ToString(pOption() As Byte) As String Implements PlugIn.IPlugIn.ToString
		Return "Définit le format du fichier à " & GetImageType(pOption).ToString
	End Function

	Public Shared Function GetImageType(pOptions() As Byte) As ImageFormat
		' Lower-casing lets the control's mixed-case names match, so Jpeg becomes jpeg.
		Dim tmpFormatStr As String = System.Text.Encoding.UTF8.GetString(pOptions).ToLower
		Dim tmpRet As ImageFormat = Nothing

		Select Case tmpFormatStr
            Case "bmp" : tmpRet = ImageFormat.Bmp
            Case "gif" : tmpRet = ImageFormat.Gif
            Case "jpeg" : tmpRet = ImageFormat.Jpeg
            Case "png" : tmpRet = ImageFormat.Png
            Case "tiff" : tmpRet = ImageFormat.Tiff
            Case "wmf" : tmpRet = ImageFormat.Wmf
            ' Unrecognised names, such as jpg or an empty array, fall back to Png, so non-null
            ' input always yields a format.
            Case Else : tmpRet = ImageFormat.Png
        End Select

		Return tmpRet
	End Function

	Public ReadOnly Property PluginType As PlugIn.IPlugIn.EPluginType Implements PlugIn.IPlugIn.PluginType
		Get
			Return PlugIn.IPlugIn.EPluginType.FileType
		End Get
	End Property
#End Region

#Region "Event"
	Public Event Progress As PlugIn.IPlugIn.EvtProgress Implements PlugIn.IPlugIn.Progress
#End Region

End Class
End Namespace
