' Rewrites an image's target file name by adding or removing an extension, keeping its folder. The
' first option byte picks the action: 1 appends the UTF-8 text after it as a new extension, and 2
' drops the last extension. DoWork applies the action, and ToString(pOption) describes it, using
' the same layout the option control produces.
Imports System.IO

Namespace EmbddedPlugIns
Friend NotInheritable Class PlugChangeFileName
	Implements PlugIn.IPlugIn

#Region "Propriétés"
	Public ReadOnly Property Author As String Implements PlugIn.IPlugIn.Author
		Get
			Return "Jean Exemple, contact@mail.example (Fr/En)"
		End Get
	End Property

	Public ReadOnly Property Description As String Implements PlugIn.IPlugIn.Description
		Get
			Return "modifie le nom du fichier"
		End Get
	End Property

	Public ReadOnly Property Name As String Implements PlugIn.IPlugIn.Name
		Get
			Return "Change filename"
		End Get
	End Property
#End Region

#Region "Fonctions"
	Public Function DoWork(pImage As PlugIn.ClsImage, pOptions() As Byte) As PlugIn.ClsImage Implements PlugIn.IPlugIn.DoWork
		Dim tmpDirectory As String = System.IO.Path.GetDirectoryName(pImage.FileName)
		Dim tmpFilename As String = System.IO.Path.GetFileName(pImage.FileName)

		' An empty array returns the same image. An unknown code, or {1} alone, still builds a new
		' image whose path is unchanged.
		If pOptions.Length = 0 Then Return pImage

		Select Case pOptions(0)
			Case 1
                ' Appends rather than replaces: photo.png with {1,106,112,103} becomes
                ' photo.png.jpg.
                If pOptions.Length > 1 Then tmpFilename &= "." & System.Text.Encoding.UTF8.GetString(pOptions, 1, pOptions.Length - 1)
			Case 2
				' Drops only the last extension: photo.tar.gz becomes photo.tar.
				tmpFilename = IO.Path.GetFileNameWithoutExtension(pImage.FileName)
		End Select

		Return New PlugIn.ClsImage(pImage, IO.Path.Combine(tmpDirectory, tmpFilename))
	End Function

	Public Function GetOptControl() As PlugIn.CtlOption Implements PlugIn.IPlugIn.GetOptControl
		Return New PlugChangeFileNameCtl
	End Function

	Public Overrides Function ToString() As String Implements PlugIn.IPlugIn.ToString
		Return Name
	End Function

	Public Overloads Function ToString(pOption() As Byte) As String Implements PlugIn.IPlugIn.ToString
		If pOption.Length = 0 Then
			Return ("Aucune action définie")
		End If

		Select Case pOption(0)
			Case 1
                If pOption.Length > 1 Then Return "Ajouter l'extension """ & System.Text.Encoding.UTF8.GetString(pOption, 1, pOption.Length - 1) & """"
			Case 2
				Return "Retirer l'extension"
		End Select

		' Reached for unknown codes and for code 1 with no extension bytes.
		Return "Action inconnue"
	End Function

	Public ReadOnly Property PluginType As PlugIn.IPlugIn.EPluginType Implements PlugIn.IPlugIn.PluginType
		Get
			Return PlugIn.IPlugIn.EPluginType.FileName
		End Get
	End Property
#End Region

#Region "Event"
	Public Event Progress As PlugIn.IPlugIn.EvtProgress Implements PlugIn.IPlugIn.Progress
#End Region

End Class
End Namespace
