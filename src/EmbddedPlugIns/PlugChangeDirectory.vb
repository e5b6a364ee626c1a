' Moves an image's target file into a subfolder of its current folder. Options use one byte
' layout: first byte 1 marks a valid setting, and the remaining bytes are the UTF-8 folder name.
' DoWork, ToString(pOption) and the option control's Options property all decode that same layout,
' so they must change together.
Namespace EmbddedPlugIns
Friend NotInheritable Class PlugChangeDirectory
	Implements PlugIn.IPlugIn

#Region "Proprietés"
	Public ReadOnly Property Author As String Implements PlugIn.IPlugIn.Author
		Get
			Return "Jean Exemple, contact@mail.example (Fr/En)"
		End Get
	End Property

	Public ReadOnly Property Description As String Implements PlugIn.IPlugIn.Description
		Get
			Return "Change le dossier du fichier"
		End Get
	End Property

	Public ReadOnly Property Name As String Implements PlugIn.IPlugIn.Name
		Get
			Return "Change directory"
		End Get
	End Property

	Public ReadOnly Property PluginType As PlugIn.IPlugIn.EPluginType Implements PlugIn.IPlugIn.PluginType
		Get
			Return PlugIn.IPlugIn.EPluginType.FileName
		End Get
	End Property
#End Region

#Region "Création"
	Public Sub New()

	End Sub
#End Region

#Region "Fonctions"
	Public Function DoWork(pImage As PlugIn.ClsImage, pOptions As Byte()) As PlugIn.ClsImage Implements PlugIn.IPlugIn.DoWork
		' At least one name byte must follow the marker. {1} alone, or any other first byte,
		' returns the same image. Example: {1,115,117,98} on C:\a\img.png gives C:\a\sub\img.png.
		If pOptions.Length >= 2 AndAlso pOptions(0) = 1 Then
			Dim tmp As New Generic.List(Of Byte)
			tmp.AddRange(pOptions)
			tmp.RemoveAt(0)

			' Path.Combine returns the second path by itself when it is rooted, so an absolute
			' folder text would replace the current folder instead of nesting under it.
			Return New PlugIn.ClsImage(pImage, IO.Path.Combine(IO.Path.Combine(IO.Path.GetDirectoryName(pImage.FileName), Text.Encoding.UTF8.GetString(tmp.ToArray)), IO.Path.GetFileName(pImage.FileName)))
		Else
			Return pImage
		End If
	End Function

	Public Function GetOptControl() As PlugIn.CtlOption Implements PlugIn.IPlugIn.GetOptControl
		Return New PlugChangeDirectoryCtl
	End Function

	Public Overrides Function ToString() As String Implements PlugIn.IPlugIn.ToString
		Return Name
	End Function

	Public Overloads Function ToString(pOption() As Byte) As String Implements PlugIn.IPlugIn.ToString
		If pOption.Length >= 2 AndAlso pOption(0) = 1 Then
			Dim tmp As New Generic.List(Of Byte)
			tmp.AddRange(pOption)
			tmp.RemoveAt(0)

			Return "Ajout du dossier : " & Text.Encoding.UTF8.GetString(tmp.ToArray)
		End If

		Return Name & " (données invalides)"
	End Function
#End Region

#Region "Event"
	Public Event Progress As PlugIn.IPlugIn.EvtProgress Implements PlugIn.IPlugIn.Progress
#End Region

End Class
End Namespace
