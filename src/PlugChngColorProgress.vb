' Remaps a range of colors onto another range. The 16 option bytes hold four colors: source start,
' source end, destination start and destination end, each as A, R, G, B bytes. DoWork decodes
' them, builds a bitmap of the same size and format, and passes every source pixel through
' GetNewColor. GetNewColor finds where the pixel lies between the two source colors and returns
' the color at that fraction between the two destination colors, or returns the pixel unchanged.
' ToString decodes the same layout for display.
Option Explicit On
Option Strict On

Imports TraitementImage.PlugIn
Imports LanvoZo.NHLog

Friend NotInheritable Class PlugChngColorProgress
    Implements TraitementImage.PlugIn.IPlugIn
    Public ReadOnly Property Author() As String Implements TraitementImage.PlugIn.IPlugIn.Author
        Get
            Return "Jean Dupont (jean.dupont@mail.example FR/EN)"
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements TraitementImage.PlugIn.IPlugIn.Description
        Get
            Return "Permet de définir le changement de couleur sur une plage"
        End Get
    End Property

    Public Function GetOptControl() As TraitementImage.PlugIn.CtlOption Implements TraitementImage.PlugIn.IPlugIn.GetOptControl
        Return New PlugChngColorProgressCtl
    End Function

    Public ReadOnly Property Name() As String Implements TraitementImage.PlugIn.IPlugIn.Name
        Get
            Return "ChangeProgressiveColor"
        End Get
    End Property

    Public ReadOnly Property PluginType() As TraitementImage.PlugIn.IPlugIn.EPluginType Implements TraitementImage.PlugIn.IPlugIn.PluginType
        Get
            Return IPlugIn.EPluginType.Graphic
        End Get
    End Property

    Public Event Progress As TraitementImage.PlugIn.IPlugIn.EvtProgress Implements TraitementImage.PlugIn.IPlugIn.Progress

    Public Overloads Overrides Function ToString() As String Implements TraitementImage.PlugIn.IPlugIn.ToString
        Return Name
    End Function

    Public Overloads Function ToString(ByVal pOption() As Byte) As String Implements TraitementImage.PlugIn.IPlugIn.ToString
        ' Any length other than 16 can't be split into four colors, so only the name and a marker
        ' are returned.
        If pOption.Length <> 16 Then
            Return Name & " (Données incorrectes)"
        End If
        Dim tSrcCol1 As System.Drawing.Color = System.Drawing.Color.FromArgb(pOption(0), pOption(1), pOption(2), pOption(3))
        Dim tSrcCol2 As System.Drawing.Color = System.Drawing.Color.FromArgb(pOption(4), pOption(5), pOption(6), pOption(7))
        Dim tDstCol1 As System.Drawing.Color = System.Drawing.Color.FromArgb(pOption(8), pOption(9), pOption(10), pOption(11))
        Dim tDstCol2 As System.Drawing.Color = System.Drawing.Color.FromArgb(pOption(12), pOption(13), pOption(14), pOption(15))
        Return String.Format("Couleurs {0}-{1} -> {2}-{3}", tSrcCol1, tSrcCol2, tDstCol1, tDstCol2)
    End Function

    Public Function DoWork(ByVal pImage As TraitementImage.PlugIn.ClsImage, ByVal pOptions() As Byte) As TraitementImage.PlugIn.ClsImage Implements TraitementImage.PlugIn.IPlugIn.DoWork
        ' Options of the wrong length return the same image instance untouched.
        If pOptions.Length <> 16 Then
            Return pImage
        End If
        Dim tSrcCol1 As System.Drawing.Color = System.Drawing.Color.FromArgb(pOptions(0), pOptions(1), pOptions(2), pOptions(3))
        Dim tSrcCol2 As System.Drawing.Color = System.Drawing.Color.FromArgb(pOptions(4), pOptions(5), pOptions(6), pOptions(7))
        Dim tDstCol1 As System.Drawing.Color = System.Drawing.Color.FromArgb(pOptions(8), pOptions(9), pOptions(10), pOptions(11))
        Dim tDstCol2 As System.Drawing.Color = System.Drawing.Color.FromArgb(pOptions(12), pOptions(13), pOptions(14), pOptions(15))

        Dim tNewImg As New ClsImage(pImage, New System.Drawing.Bitmap(pImage.Image.Width, pImage.Image.Height, pImage.Image.PixelFormat))
        Dim tSrcImg As System.Drawing.Bitmap = pImage.Image
        Dim tDstImg As System.Drawing.Bitmap = tNewImg.Image
        Try
            ' Columns form the outer loop, so Progress is raised once per column with the width as
            ' the maximum, and the last report is Width - 1 of Width.
            For X As Integer = 0 To tDstImg.Width - 1
                For Y As Integer = 0 To tDstImg.Height - 1
                    tDstImg.SetPixel(X, Y, GetNewColor(tSrcCol1, tSrcCol2, tDstCol1, tDstCol2, tSrcImg.GetPixel(X, Y)))
                Next
                RaiseEvent Progress(pImage, tDstImg.Width, X)
            Next
            Return tNewImg
        Catch ex As Exception
            tDstImg.Dispose()
            Return pImage
        End Try
    End Function

    ''' <summary>
    ''' Each channel whose source endpoints differ gives a fraction f = (pixel - start) / (end -
    ''' start) that must lie in 0..1. A channel whose endpoints are equal must match them exactly.
    ''' For example, start R 0, end R 100 and pixel R 50 give f = 0.5, while pixel R 150 gives 1.5
    ''' and the pixel is returned unchanged.
    ''' </summary>
    Private Function GetNewColor(ByVal pSrc1 As System.Drawing.Color, ByVal pSrc2 As System.Drawing.Color, ByVal pDst1 As System.Drawing.Color, ByVal pDst2 As System.Drawing.Color, ByVal pColorS As System.Drawing.Color) As System.Drawing.Color
        Dim tLstValue As New List(Of Double)
        If pSrc1.R <> pSrc2.R Then
            Dim tDiff As Double = (CDbl(pColorS.R) - CDbl(pSrc1.R)) / (CDbl(pSrc2.R) - CDbl(pSrc1.R))
            If tDiff > 1.0 Or tDiff < 0.0 Then
                Return pColorS
            End If
            tLstValue.Add(tDiff)
        Else
            If pColorS.R <> pSrc1.R Then
                Return pColorS
            End If
        End If

        If pSrc1.G <> pSrc2.G Then
            Dim tDiff As Double = (CDbl(pColorS.G) - CDbl(pSrc1.G)) / (CDbl(pSrc2.G) - CDbl(pSrc1.G))
            If tDiff > 1.0 Or tDiff < 0.0 Then
                Return pColorS
            End If
            tLstValue.Add(tDiff)
        Else
            If pColorS.G <> pSrc1.G Then
                Return pColorS
            End If
        End If

        If pSrc1.B <> pSrc2.B Then
            Dim tDiff As Double = (CDbl(pColorS.B) - CDbl(pSrc1.B)) / (CDbl(pSrc2.B) - CDbl(pSrc1.B))
            If tDiff > 1.0 Or tDiff < 0.0 Then
                Return pColorS
            End If
            tLstValue.Add(tDiff)
        Else
            If pColorS.B <> pSrc1.B Then
                Return pColorS
            End If
        End If

        If pSrc1.A <> pSrc2.A Then
            Dim tDiff As Double = (CDbl(pColorS.A) - CDbl(pSrc1.A)) / (CDbl(pSrc2.A) - CDbl(pSrc1.A))
            If tDiff > 1.0 Or tDiff < 0.0 Then
                Return pColorS
            End If
            tLstValue.Add(tDiff)
        Else
            If pColorS.A <> pSrc1.A Then
                Return pColorS
            End If
        End If

        ' When all four channels have equal endpoints no fraction exists, so even an exactly
        ' matching pixel is returned unchanged.
        If tLstValue.Count = 0 Then
            Return pColorS
        End If
        Dim tTmpVal As Double = 0.0 'Temp val

        'Supression des doublons car il y a un uniquement du à la précision du saut
        For TabPos As Integer = 0 To tLstValue.Count - 1
            ' Every pair of fractions is compared both ways, so all must agree within a factor of
            ' 1.0000001. Fractions of 0.5 for R and 0.6 for G fail, because 0.6 is above 0.5 times
            ' 1.0000001.
            For TabCount As Integer = 0 To tLstValue.Count - 1
                If tLstValue(TabPos) * 0.0000009 > tLstValue(TabCount) Or tLstValue(TabPos) * 1.0000001 < tLstValue(TabCount) Then
                    'la valeur n'est pas équivalente
                    Return pColorS
                End If
            Next
            tTmpVal += tLstValue(TabPos)
        Next
        ' The averaged fraction is applied to each destination channel as start + (end - start) *
        ' f. With f = 0.5 and destination R from 0 to 200, the result R is 100, and since f is
        ' within 0..1 every channel stays within 0..255.
        tTmpVal = tTmpVal / tLstValue.Count
        Return System.Drawing.Color.FromArgb(CInt(pDst1.A + (CDbl(pDst2.A) - CDbl(pDst1.A)) * tTmpVal), CInt(pDst1.R + (CDbl(pDst2.R) - CDbl(pDst1.R)) * tTmpVal), CInt(pDst1.G + (CDbl(pDst2.G) - CDbl(pDst1.G)) * tTmpVal), CInt(pDst1.B + (CDbl(pDst2.B) - CDbl(pDst1.B)) * tTmpVal))
    End Function
End Class
