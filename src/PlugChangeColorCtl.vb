' Lets the user pick a source colour and a destination colour as ARGB components, then previews an
' image with the plug-in's colour change applied. Eight numeric boxes hold the two colours, and
' two labels show each colour's RGB as a swatch. Options packs all eight values into one byte
' array, and CalcImg passes that array to the embedded PlugChangeColor worker.
Imports TraitementImage.PlugIn

Friend NotInheritable Class PlugChangeColorCtl
#Region "Options"

#Region "UD"

    ''' <summary>
    ''' Selecting the whole text on focus lets typed digits replace the current value instead of
    ''' being added to it.
    ''' </summary>
    Private Sub UD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDSrcRed.GotFocus, UDSrcGreen.GotFocus, UDSrcBlue.GotFocus, UDSrcAlpha.GotFocus, UDDestRed.GotFocus, UDDestGreen.GotFocus, UDDestBlue.GotFocus, UDDestAlpha.GotFocus
        Dim UC As NumericUpDown = CType(sender, NumericUpDown)
        UC.Select(0, UC.Text.Length)
        UC = Nothing
    End Sub
#End Region

    Private Sub Src_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDSrcRed.ValueChanged, UDSrcGreen.ValueChanged, UDSrcBlue.ValueChanged
        ' The three-argument FromArgb gives an opaque colour, so the swatch ignores the alpha box.
        LblSrcColor.BackColor = Color.FromArgb(Convert.ToInt32(UDSrcRed.Value), Convert.ToInt32(UDSrcGreen.Value), Convert.ToInt32(UDSrcBlue.Value))
    End Sub

    Private Sub Dest_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDDestRed.ValueChanged, UDDestGreen.ValueChanged, UDDestBlue.ValueChanged
        LblDestColor.BackColor = Color.FromArgb(Convert.ToInt32(UDDestRed.Value), Convert.ToInt32(UDDestGreen.Value), Convert.ToInt32(UDDestBlue.Value))
    End Sub
#End Region

#Region "Interface"
    Public Overloads Overrides ReadOnly Property AllowedActions() As CtlOption.EAllowedActions
        Get
            Return CtlOption.EAllowedActions.CanPreview Or CtlOption.EAllowedActions.OnFly
        End Get
    End Property

    Public Overloads Overrides Sub ApplyDefault()
        ' Source is opaque white (255,255,255,255) and destination is all zero. The property
        ' setter updates the boxes, and their ValueChanged handlers refresh the swatches.
        Options = New Byte() {255, 255, 255, 255, 0, 0, 0, 0}
    End Sub

    Public Overloads Overrides Sub ApplyModif()

    End Sub

    Public Overloads Overrides Sub CancelModif()

    End Sub

    Public Overloads Overrides Sub ResetModif()

    End Sub

    Public Overloads Overrides Property Options() As Byte()
        Get
            ' Byte order is alpha, red, green, blue for the source in 0–3, then the same for the
            ' destination in 4–7. The setter and ApplyDefault use this order too.
            Dim O(7) As Byte
            O(0) = CByte(UDSrcAlpha.Value)
            O(1) = CByte(UDSrcRed.Value)
            O(2) = CByte(UDSrcGreen.Value)
            O(3) = CByte(UDSrcBlue.Value)
            O(4) = CByte(UDDestAlpha.Value)
            O(5) = CByte(UDDestRed.Value)
            O(6) = CByte(UDDestGreen.Value)
            O(7) = CByte(UDDestBlue.Value)
            Return O
        End Get
        Set(ByVal value As Byte())
            ' An array of any other length leaves every box unchanged.
            If value.Length = 8 Then
                UDSrcAlpha.Value = value(0)
                UDSrcRed.Value = value(1)
                UDSrcGreen.Value = value(2)
                UDSrcBlue.Value = value(3)

                UDDestAlpha.Value = value(4)
                UDDestRed.Value = value(5)
                UDDestGreen.Value = value(6)
                UDDestBlue.Value = value(7)
            End If
        End Set
    End Property

    Public Overloads Overrides Sub CalcImg(ByVal pImg As ClsImage)
        Try
            ' Options is read at call time, so the preview uses the current box values. On an
            ' exception the error is logged and no preview refresh is raised.
            Me.RaiseEventRefreshPreview(Me, New EmbddedPlugIns.PlugChangeColor().DoWork(pImg, Options))
        Catch ex As Exception
            LanvoZo.NHLog.NHLog.AddLog("PlugChangeColorCtl.CalcImg", ex.ToString, LanvoZo.NHLog.NHLog.EPrio.Erreur)
        End Try
    End Sub

    Public Overloads Overrides ReadOnly Property Validatable() As Boolean
        Get
            ' Or here is not short-circuit, so every channel is compared. If source and
            ' destination match on all four channels, the result is False.
            Return UDDestAlpha.Value <> UDSrcAlpha.Value Or UDDestRed.Value <> UDSrcRed.Value _
            Or UDDestBlue.Value <> UDSrcBlue.Value Or UDDestGreen.Value <> UDSrcGreen.Value
        End Get
    End Property
#End Region
End Class
