' Option editor for the change-directory plugin. It turns the typed folder name into the marker
' byte 1 followed by its UTF-8 bytes, and back again.
Imports System.IO

Friend NotInheritable Class PlugChangeDirectoryCtl

#Region "Propriétés"
	Public Overrides Property Options As Byte()
		Get
			Dim tmp As New Generic.List(Of Byte)
			' The marker is added even when the box is empty, giving {1}, which the plugin treats
			' as no change.
			tmp.Add(1)
			tmp.AddRange((New System.Text.UTF8Encoding).GetBytes(TxtPath.Text))

            Return tmp.ToArray
		End Get
		Set(value As Byte())
			If value.Length >= 2 AndAlso value(0) = 1 Then
				Dim tmp As New Generic.List(Of Byte)
				tmp.AddRange(value)
				tmp.RemoveAt(0)

                TxtPath.Text = System.Text.Encoding.UTF8.GetString(tmp.ToArray)
			End If
		End Set
	End Property

	Public Overrides ReadOnly Property Validatable As Boolean
		Get
			' The invalid file-name characters include path separators, so only a single folder
			' level can be entered.
			For Each tmpC As Char In Path.GetInvalidFileNameChars
				If TxtPath.Text.Contains(tmpC) Then
					Return False
				End If
			Next

			Return TxtPath.Text.Length > 0
		End Get
    End Property
#End Region

#Region "Methode"
    Public Overrides Sub ApplyDefault()
        TxtPath.Text = "."
    End Sub
#End Region

End Class
