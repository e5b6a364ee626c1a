' Replaces every pixel that exactly matches one ARGB color with another, working in place on the
' bitmap held by the ClsImage it receives. The options are 8 bytes: bytes 0 to 3 give the old
' color and bytes 4 to 7 the new one, each as alpha, red, green, blue. DoWork reads them, scans
' row by row, and raises Progress after each row. ToString(options) turns the same bytes into a
' hex summary, and GetOptControl provides the control that edits them.
Imports System.Drawing
Namespace EmbddedPlugIns
    ''' <summary>
    ''' PlugIn de changement de couleur
    ''' </summary>
    Friend NotInheritable Class PlugChangeColor
        Implements PlugIn.IPlugIn

        Public ReadOnly Property Author() As String Implements PlugIn.IPlugIn.Author
            Get
                Return "Jean Martin, jmartin@mail.example (Fr/En)"
            End Get
        End Property

        Public ReadOnly Property Description() As String Implements PlugIn.IPlugIn.Description
            Get
                Return "Change la couleur d'une couleur"
            End Get
        End Property

        Public Function DoWork(ByVal pImage As PlugIn.ClsImage, ByVal pOption() As Byte) As PlugIn.ClsImage Implements PlugIn.IPlugIn.DoWork
            ' Options of any other length leave the image untouched, and it is returned as is.
            If pOption.Length = 8 Then
                Dim lOldColor, lNewColor As Color, lImage As Bitmap
                Dim lMax_Y As Integer

                ' The bytes map in FromArgb order, alpha first, so 255, 255, 0, 0 gives opaque
                ' red.
                lOldColor = Color.FromArgb(pOption(0), pOption(1), pOption(2), pOption(3))
                lNewColor = Color.FromArgb(pOption(4), pOption(5), pOption(6), pOption(7))
                lMax_Y = pImage.Image.Size.Height - 1
                lImage = pImage.Image
                For lY As Integer = 0 To lMax_Y
                    For lX As Integer = 0 To lImage.Size.Width - 1
                        ' The match is exact on all four channels, alpha included, with no
                        ' tolerance.
                        If lOldColor.Equals(lImage.GetPixel(lX, lY)) Then
                            ' The bitmap owned by pImage is changed directly, so the returned
                            ' object is the same one that was passed in.
                            lImage.SetPixel(lX, lY, lNewColor)
                        End If
                    Next lX
                    Try
                        ' The total passed is the height minus one, so with a height of 100 the
                        ' last call reports 99 of 99. Handler exceptions are logged so the scan
                        ' goes on.
                        RaiseEvent Progress(pImage, lMax_Y, lY)
                    Catch ex As Exception
                        LanvoZo.NHLog.NHLog.AddLog("PlugChangeColor.DoWork", "Exception lors de l'event Progress : " & ex.ToString(), LanvoZo.NHLog.NHLog.EPrio.Erreur)
                    End Try
                Next lY
            End If
            Return pImage

        End Function

        Public Function GetOptControl() As PlugIn.CtlOption Implements PlugIn.IPlugIn.GetOptControl

            Return New PlugChangeColorCtl
        End Function

        Public ReadOnly Property Name() As String Implements PlugIn.IPlugIn.Name
            Get
                Return "Change color"
            End Get
        End Property

        Public Event Progress(ByVal pImg As TraitementImage.PlugIn.ClsImage, ByVal pTotalLigne As Integer, ByVal pYActuel As Integer) Implements PlugIn.IPlugIn.Progress

        Public Overloads Overrides Function ToString() As String Implements PlugIn.IPlugIn.ToString
            Return Me.Name
        End Function

        Public Overloads Function ToString(ByVal pOption() As Byte) As String Implements PlugIn.IPlugIn.ToString
            If pOption.Length = 8 Then
                ' Each byte is padded to two hex digits: Hex(10) gives "A", which becomes "0A",
                ' while "0FF" trims back to "FF".
                ToString = "Changer la couleur #" & Right("0" & Hex(pOption(0)), 2) & Right("0" & Hex(pOption(1)), 2) & Right("0" & Hex(pOption(2)), 2) & Right("0" & Hex(pOption(3)), 2) & " en la couleur #" & Right("0" & Hex(pOption(4)), 2) & Right("0" & Hex(pOption(5)), 2) & Right("0" & Hex(pOption(6)), 2) & Right("0" & Hex(pOption(7)), 2)
            Else
                ToString = "Erreur de lecture des options, veuillez reconfigurer ce plugin"
            End If
        End Function

        Public ReadOnly Property PluginType() As PlugIn.IPlugIn.EPluginType Implements PlugIn.IPlugIn.PluginType
            Get
                Return PlugIn.IPlugIn.EPluginType.Graphic
            End Get
        End Property
    End Class
End Namespace
