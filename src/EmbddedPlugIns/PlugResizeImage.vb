' Crops an image to the smallest rectangle holding every pixel whose colour differs from a neutral
' colour given in a five-byte option array. DoWork first scans the whole bitmap to find that
' rectangle, then copies it pixel by pixel into a new bitmap of the same pixel format. It raises
' Progress across both passes, so each pass fills half of the range. PlugResizeImageCtl supplies
' the option editor whose byte layout DoWork and ToString(pOption) both read.
Imports TraitementImage.PlugIn

Namespace EmbddedPlugIns
Friend NotInheritable Class PlugResizeImage
    Implements IPlugIn

    Public Event Progress As IPlugIn.EvtProgress Implements IPlugIn.Progress

    Public Overrides Function ToString() As String Implements IPlugIn.ToString
        Return Name
    End Function

    Function GetOptControl() As CtlOption Implements IPlugIn.GetOptControl
        Return New PlugResizeImageCtl
    End Function

    Function DoWork(ByVal pImage As ClsImage, ByVal pOption() As Byte) As ClsImage Implements IPlugIn.DoWork
        ' Options must be exactly five bytes with a leading marker of 1; any other array returns
        ' the input image unchanged.
        If Not (pOption.Length = 5 AndAlso pOption(0) = 1) Then
            Return pImage
        Else


            ' The box starts inverted, top-left at (width, height) and bottom-right at (0, 0), so
            ' the first non-neutral pixel sets both corners; if no such pixel exists the box stays
            ' inverted.
            Dim FirstPoint As Point = New Point(pImage.Image.Size), _
                SecondPoint As Point = New Point(0, 0)

            ' Byte 4 is alpha and bytes 1 to 3 are red, green and blue.
            Dim MyCol As Color = Color.FromArgb(pOption(4), pOption(1), pOption(2), pOption(3))
            Dim Img2 As Bitmap = pImage.Image

            Dim i As Integer, y As Integer
            For i = 0 To Img2.Size.Width - 1
                For y = 0 To Img2.Size.Height - 1
                    If Img2.GetPixel(i, y).Equals(MyCol) = False Then
                        If FirstPoint.X > i Then
                            FirstPoint.X = i
                        End If
                        If FirstPoint.Y > y Then
                            FirstPoint.Y = y
                        End If

                        If SecondPoint.X < i Then
                            SecondPoint.X = i
                        End If
                        If SecondPoint.Y < y Then
                            SecondPoint.Y = y
                        End If
                    End If
                Next y
                ' The first pass reports column i against twice the last column index, so it
                ' covers only the lower half of the range.
                RaiseEvent Progress(pImage, (Img2.Size.Width - 1) * 2, i)
            Next i

            ' An inverted box means every pixel matched the neutral colour, so there is nothing to
            ' crop.
            If SecondPoint.X < FirstPoint.X OrElse SecondPoint.Y < FirstPoint.Y Then
                Return pImage
            End If

            ' Both corners are inclusive, hence the +1: if the non-neutral pixels span x 2 to 5
            ' and y 3 to 4, the result is a 4 by 2 bitmap and source pixel (2, 3) lands at (0, 0).
            Dim img As New ClsImage(pImage, New Bitmap(SecondPoint.X - FirstPoint.X + 1, SecondPoint.Y - FirstPoint.Y + 1, pImage.Image.PixelFormat))

            Dim ix As Integer = FirstPoint.X, iy As Integer = FirstPoint.Y

            Dim x As Integer
            For x = FirstPoint.X To SecondPoint.X
                Dim j As Integer
                For j = FirstPoint.Y To SecondPoint.Y
                    img.Image.SetPixel(x - ix, j - iy, Img2.GetPixel(x, j))
                Next
                ' The second pass adds the box width to its value, so progress carries on from the
                ' midpoint toward the maximum.
                RaiseEvent Progress(pImage, (SecondPoint.X - FirstPoint.X) * 2, (x - FirstPoint.X) + (SecondPoint.X - FirstPoint.X))
            Next
            Return img

        End If
    End Function

    Public ReadOnly Property Name() As String Implements IPlugIn.Name
        Get
            Return "ImageResize"
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements IPlugIn.Description
        Get
            Return "Redimensionne une image selon les paramètres"
        End Get
    End Property

    Public Overloads Function ToString(ByVal pOption() As Byte) As String Implements IPlugIn.ToString
        If Not (pOption.Length = 5 AndAlso pOption(0) = 1) Then
            Return Me.ToString & " (Données non valides)"
        Else
            ' Uses the same validity test as DoWork and shows the neutral colour built from the
            ' same byte order.
            Return "Redimensionnement le l'image avec la couleur neutre " & Color.FromArgb(pOption(4), pOption(1), pOption(2), pOption(3)).ToString
        End If
    End Function

    Public ReadOnly Property Author() As String Implements IPlugIn.Author
        Get
            Return "Jean Exemple, jean.exemple@mail.example (Fr/En)"
        End Get
    End Property

    Public ReadOnly Property PluginType() As IPlugIn.EPluginType Implements IPlugIn.PluginType
        Get
            Return IPlugIn.EPluginType.Graphic
        End Get
    End Property

End Class
End Namespace
