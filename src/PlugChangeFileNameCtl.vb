''' <summary>
''' Option editor for the change-filename plugin, offering two exclusive choices: add an extension
''' typed into a text box, or remove the extension. Options encodes "add" as byte 1 plus the UTF-8
''' extension, and encodes anything else as {2}. The setter restores the same layout into the
''' controls.
''' </summary>
Friend NotInheritable Class PlugChangeFileNameCtl

#Region "Propriétés"
	Public Overrides ReadOnly Property AllowedActions As PlugIn.CtlOption.EAllowedActions
		Get
			Return PlugIn.CtlOption.EAllowedActions.ApplyCancel
		End Get
	End Property

	Public Overrides Property Options As Byte()
		Get
			If OptAddExt.Checked Then
				Dim tmp As New Generic.List(Of Byte)
				tmp.Add(1)
                tmp.AddRange(System.Text.Encoding.UTF8.GetBytes(TxtExt.Text))

                Return tmp.ToArray
			End If

			' Returned whenever "add" is not checked, so the result is "remove" even when neither
			' option is selected.
			Return {2}
		End Get
		Set(value As Byte())
			If value.Length = 0 Then Exit Property

			Select Case value(0)
				Case 1
					' {1} without extension bytes is ignored, and the controls keep their current
					' state.
					If value.Length > 1 Then
						OptAddExt.Checked = True
                        TxtExt.Text = System.Text.Encoding.UTF8.GetString(value, 1, value.Length - 1)
                    End If
				Case 2
					OptRmvExt.Checked = True
			End Select
		End Set
	End Property

	Public Overrides ReadOnly Property Validatable As Boolean
		Get
			Return (OptAddExt.Checked And TxtExt.Text.Length > 0) Or OptRmvExt.Checked
		End Get
	End Property
#End Region

#Region "Méthodes"
	Public Overrides Sub ApplyDefault()
	End Sub

	Public Overrides Sub ApplyModif()
	End Sub

	Public Overrides Sub CancelModif()
	End Sub

	Public Overrides Sub ResetModif()
	End Sub
#End Region

#Region "Evènements"
	Private Sub OptRmvExt_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptRmvExt.CheckedChanged
		TxtExt.Enabled = False
	End Sub

	Private Sub OptAddExt_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptAddExt.CheckedChanged
		TxtExt.Enabled = True
	End Sub
#End Region

End Class
