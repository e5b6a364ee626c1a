' Option editor for the change-file-type plugin: a list of ImageFormat values whose selected
' entry's name, such as Png, is encoded as UTF-8 options. The list is filled either by the Options
' setter or by Load, whichever runs first. Each one checks for an empty list, so the entries are
' added only once.
Imports System.Drawing.Imaging

Friend NotInheritable Class PlugChangeTypeDocumentCtl

#Region "Methodes"
	Public Overrides Sub ApplyModif()

	End Sub

	Public Overrides Sub ResetModif()

	End Sub

	Public Overrides Sub CancelModif()

	End Sub

	Public Overrides Sub ApplyDefault()

	End Sub
#End Region

#Region "Propriétés"
	Public Overrides ReadOnly Property AllowedActions As PlugIn.CtlOption.EAllowedActions
		Get
			Return PlugIn.CtlOption.EAllowedActions.ApplyCancel
		End Get
	End Property

	Public Overrides Property Options As Byte()
		Get
			Return System.Text.Encoding.UTF8.GetBytes(LstFormat.SelectedItem.ToString)
		End Get
		Set(value As Byte())
			Dim tmp As String = System.Text.Encoding.UTF8.GetString(value)

			If LstFormat.Items.Count = 0 Then
				LstFormat.Items.Clear()
				LstFormat.Sorted = True

				With LstFormat.Items
					.Add(ImageFormat.Bmp)
					.Add(ImageFormat.Gif)
                    .Add(ImageFormat.Jpeg)
                    .Add(ImageFormat.Tiff)
                    .Add(ImageFormat.Wmf)
                    ' With sorting on, Add returns the sorted position, so Png becomes the default
                    ' selection. The order Bmp, Gif, Jpeg, Png, Tiff, Wmf puts it at index 3.
                    LstFormat.SelectedIndex = .Add(ImageFormat.Png)
				End With
			End If
			' Names are compared without case. A name that matches no entry keeps the current
			' selection.
			For Each tmpFormat As ImageFormat In LstFormat.Items
				If tmpFormat.ToString.ToLower = tmp.ToLower Then
					LstFormat.SelectedItem = tmpFormat
					Exit Property
				End If
			Next
		End Set
	End Property
#End Region

#Region "Fonctions"
	Public Overrides Sub CalcImg(pImg As PlugIn.ClsImage)

	End Sub
#End Region

	Private Sub PlugChangeTypeDocumentCtl_Load(sender As Object, e As System.EventArgs) Handles Me.Load
		If LstFormat.Items.Count > 0 Then Exit Sub

		LstFormat.Items.Clear()
		LstFormat.Sorted = True

		With LstFormat.Items
			.Add(ImageFormat.Bmp)
			.Add(ImageFormat.Gif)
            .Add(ImageFormat.Jpeg)
            .Add(ImageFormat.Tiff)
            .Add(ImageFormat.Wmf)
            ' Same fill as in the Options setter, so both paths leave the same sorted list with
            ' Png selected.
            LstFormat.SelectedIndex = .Add(ImageFormat.Png)
		End With
	End Sub
End Class
