Imports System.Drawing.Imaging
Imports TraitementImage.PlugIn

''' <summary>
''' Chaque plug-in intégré, pris dans le registre, avec les options de son contrôle
''' </summary>
Public Class TestPlugIns

    ''' <summary>
    ''' RougeVersBleu changes only some components. The others keep their defaults, which by the
    ''' expected text give opaque red as the source and opaque blue as the destination, so only the
    ''' red pixel is replaced and the lime pixel is kept.
    ''' </summary>
    <Fact>
    Public Sub ChangeColor()
        Dim tOptions As Byte() = Options(Of PlugChangeColorCtl)("Change color", AddressOf RougeVersBleu)
        Dim tImg As ClsImage = Plug("Change color").DoWork(Img(Color.Red, Color.Lime), tOptions)
        Assert.Equal({Color.Blue.ToArgb, Color.Lime.ToArgb}, Couleurs(tImg))
        Assert.Equal("Changer la couleur #FFFF0000 en la couleur #FF0000FF", Plug("Change color").ToString(tOptions))
    End Sub

    <Fact>
    Public Sub ChangeDirectory()
        ' The relative folder goes between the image's directory and its file name: /d/a.png
        ' becomes /d/sortie/a.png.
        Dim tOptions As Byte() = Options(Of PlugChangeDirectoryCtl)("Change directory", Sub(c) c.TxtPath.Text = "sortie")
        Assert.Equal(IO.Path.Combine("/d", "sortie", "a.png"), Plug("Change directory").DoWork(Img(Color.Red), tOptions).FileName)
        Assert.Equal("Ajout du dossier : sortie", Plug("Change directory").ToString(tOptions))
    End Sub

    <Fact>
    Public Sub ChangeFileName()
        Dim tAjout As Byte() = Options(Of PlugChangeFileNameCtl)("Change filename", Sub(c)
                                                                                       c.OptAddExt.Checked = True
                                                                                       c.TxtExt.Text = "jpg"
                                                                                   End Sub)
        Dim tRetrait As Byte() = Options(Of PlugChangeFileNameCtl)("Change filename", Sub(c) c.OptRmvExt.Checked = True)
        ' Add extension appends after the existing one (a.png becomes a.png.jpg), while remove
        ' drops it (a.png becomes a).
        Assert.Equal(IO.Path.Combine("/d", "a.png.jpg"), Plug("Change filename").DoWork(Img(Color.Red), tAjout).FileName)
        Assert.Equal(IO.Path.Combine("/d", "a"), Plug("Change filename").DoWork(Img(Color.Red), tRetrait).FileName)
        Assert.Equal("Ajouter l'extension ""jpg""", Plug("Change filename").ToString(tAjout))
        Assert.Equal("Retirer l'extension", Plug("Change filename").ToString(tRetrait))
    End Sub

    <Fact>
    Public Sub ChangeFileType()
        ' Only the FileType of the ClsImage is checked; the pixels are not.
        Dim tOptions As Byte() = Options(Of PlugChangeTypeDocumentCtl)("Change file type", Sub(c) c.LstFormat.SelectedItem = ImageFormat.Bmp)
        Assert.Equal(ImageFormat.Bmp, Plug("Change file type").DoWork(Img(Color.Red), tOptions).FileType)
        Assert.Equal("Définit le format du fichier à Bmp", Plug("Change file type").ToString(tOptions))
    End Sub

    <Fact>
    Public Sub ChangeLeTypeDImage()
        ' Index 1 of the format list must map to 32bppArgb; the pixel format changes while the
        ' colours are kept.
        Dim tOptions As Byte() = Options(Of PlugChangeTypeImageCtl)("Change le type d'image", Sub(c) c.LstFormat.SelectedIndex = 1)
        Dim tImg As ClsImage = Plug("Change le type d'image").DoWork(Img(Color.Red, Color.Lime), tOptions)
        Assert.Equal(PixelFormat.Format32bppArgb, tImg.Image.PixelFormat)
        Assert.Equal({Color.Red.ToArgb, Color.Lime.ToArgb}, Couleurs(tImg))
        Assert.Equal("Changer la coloration de l'image en : 32 bits par pixel (R 8,G 8,B 8,A 8)", Plug("Change le type d'image").ToString(tOptions))
    End Sub

    ''' <summary>
    ''' With a neutral colour of 0,0,0, the image must be cropped to the bounding box of its
    ''' non-neutral pixels.
    ''' </summary>
    <Fact>
    Public Sub ImageResizeRecadreSurLaCouleurNeutre()
        Dim tOptions As Byte() = Options(Of PlugResizeImageCtl)("ImageResize", Sub(c)
                                                                                  c.UDR.Value = 0
                                                                                  c.UDV.Value = 0
                                                                                  c.UDB.Value = 0
                                                                              End Sub)
        ' Noir opaque autour de deux points rouges en (2,1) et (3,3)
        Dim tBmp As New Bitmap(6, 5, PixelFormat.Format24bppRgb)
        Using tG As Graphics = Graphics.FromImage(tBmp)
            tG.Clear(Color.Black)
        End Using
        tBmp.SetPixel(2, 1, Color.Red)
        tBmp.SetPixel(3, 3, Color.Red)
        ' Worked example: red at (2,1) and (3,3) gives x from 2 to 3 and y from 1 to 3, so a 2 by
        ' 3 result. The new (0,0) is the old (2,1), which is red, and the new (1,0) is the old
        ' (3,1), which is black.
        Dim tImg As ClsImage = Plug("ImageResize").DoWork(New ClsImage(tBmp, "/d/a.png", ImageFormat.Png), tOptions)
        Assert.Equal(New Size(2, 3), tImg.Image.Size)
        Assert.Equal(Color.Red.ToArgb, tImg.Image.GetPixel(0, 0).ToArgb)
        Assert.Equal(Color.Black.ToArgb, tImg.Image.GetPixel(1, 0).ToArgb)
        Assert.Equal("Redimensionnement le l'image avec la couleur neutre Color [A=255, R=0, G=0, B=0]", Plug("ImageResize").ToString(tOptions))
    End Sub

    <Fact>
    Public Sub ChangeProgressiveColorSurLaPlage()
        ' Du noir au gris 200 vers du rouge au bleu
        Dim tOptions As Byte() = Options(Of PlugChngColorProgressCtl)("ChangeProgressiveColor", Sub(c)
                                                                                                  ' Both sources are greys, 0 and 200 on each channel.
                                                                                                  ' The destination components left alone keep their
                                                                                                  ' defaults, which by the expected text make
                                                                                                  ' destination 1 red and destination 2 blue.
                                                                                                  c.UDSrc1R.Value = 0 : c.UDSrc1V.Value = 0 : c.UDSrc1B.Value = 0
                                                                                                  c.UDSrc2R.Value = 200 : c.UDSrc2V.Value = 200 : c.UDSrc2B.Value = 200
                                                                                                  c.UDDst1V.Value = 0 : c.UDDst1B.Value = 0
                                                                                                  c.UDDst2R.Value = 0 : c.UDDst2V.Value = 0
                                                                                              End Sub)
        ' Worked example: grey 40 is 40/200 = 0.2 of the way along the source range, so red
        ' becomes 255 × 0.8 = 204 and blue 255 × 0.2 = 51, giving (204, 0, 51). Grey 250 is past
        ' 200, and (10,20,30) is not a grey; both must come out unchanged.
        Dim tHors As Color = Color.FromArgb(250, 250, 250), tEcart As Color = Color.FromArgb(10, 20, 30)
        Dim tImg As ClsImage = Plug("ChangeProgressiveColor").DoWork(Img(Color.FromArgb(40, 40, 40), tHors, tEcart), tOptions)
        Assert.Equal({Color.FromArgb(204, 0, 51).ToArgb, tHors.ToArgb, tEcart.ToArgb}, Couleurs(tImg))
        Assert.Equal("Couleurs Color [A=255, R=0, G=0, B=0]-Color [A=255, R=200, G=200, B=200] -> Color [A=255, R=255, G=0, B=0]-Color [A=255, R=0, G=0, B=255]",
                     Plug("ChangeProgressiveColor").ToString(tOptions))
    End Sub

    <Fact>
    Public Sub OptionsInvalidesOuImageNeutreLaissentLImage()
        ' Each case must return the same instance it was given, with its single red pixel
        ' unchanged. The arrays are too short or hold values for which the plug-in is expected to
        ' leave the image alone.
        For Each tCas As KeyValuePair(Of String, Byte()) In {New KeyValuePair(Of String, Byte())("Change color", {255, 255, 0}),
                                                            New KeyValuePair(Of String, Byte())("ImageResize", {2, 0, 0, 0, 255}),
                                                            New KeyValuePair(Of String, Byte())("ImageResize", {1, 0, 0, 0}),
                                                            New KeyValuePair(Of String, Byte())("ImageResize", {1, 255, 0, 0, 255}),
                                                            New KeyValuePair(Of String, Byte())("ChangeProgressiveColor", New Byte(14) {}),
                                                            New KeyValuePair(Of String, Byte())("Change directory", {2, 65}),
                                                            New KeyValuePair(Of String, Byte())("Change le type d'image", {65})}
            Dim tImg As ClsImage = Img(Color.Red)
            Assert.Same(tImg, Plug(tCas.Key).DoWork(tImg, tCas.Value))
            Assert.Equal({Color.Red.ToArgb}, Couleurs(tImg))
        Next
    End Sub

    <Fact>
    Public Sub ValidatableDesControles()
        ' Valides gives Validatable just after loading and then after each setting, in order;
        ' Change color becomes valid only once a destination component moves away from its
        ' default.
        Assert.Equal({False, True}, Valides(Of PlugChangeColorCtl)("Change color", Sub(c) c.UDDestRed.Value = 0))
        ' Change directory: the default is valid, an empty path and a path with a separator are
        ' refused, and a single folder name is accepted.
        Assert.Equal({True, False, False, True}, Valides(Of PlugChangeDirectoryCtl)("Change directory", Sub(c) c.TxtPath.Text = "", Sub(c) c.TxtPath.Text = "a/b", Sub(c) c.TxtPath.Text = "b"))
        ' Change filename: add-extension is invalid until an extension is typed, and
        ' remove-extension is valid on its own.
        Assert.Equal({False, False, True, True}, Valides(Of PlugChangeFileNameCtl)("Change filename", Sub(c) c.OptAddExt.Checked = True, Sub(c) c.TxtExt.Text = "jpg", Sub(c) c.OptRmvExt.Checked = True))
        ' ChangeProgressiveColor is expected invalid after loading and after setting the second
        ' source red to 0, and valid once the second destination's blue is 0.
        Assert.Equal({False, False, True}, Valides(Of PlugChngColorProgressCtl)("ChangeProgressiveColor", Sub(c) c.UDSrc2R.Value = 0, Sub(c) c.UDDst2B.Value = 0))
    End Sub

    <Fact>
    Public Sub OptionsDonneesAvantLeChargementSontRelues()
        ' Each options array set before loading must read back byte for byte. The file-type case
        ' stores the format name "Gif" as UTF-8 text, and the image-type case stores the numeric
        ' PixelFormat value as decimal text.
        For Each tCas As KeyValuePair(Of String, Byte()) In {New KeyValuePair(Of String, Byte())("Change color", {255, 1, 2, 3, 128, 4, 5, 6}),
                                                            New KeyValuePair(Of String, Byte())("Change directory", {1, 65}),
                                                            New KeyValuePair(Of String, Byte())("Change filename", {1, 65}),
                                                            New KeyValuePair(Of String, Byte())("Change filename", {2}),
                                                            New KeyValuePair(Of String, Byte())("Change file type", Text.Encoding.UTF8.GetBytes("Gif")),
                                                            New KeyValuePair(Of String, Byte())("Change le type d'image", Text.Encoding.UTF8.GetBytes(CStr(CInt(PixelFormat.Format32bppArgb)))),
                                                            New KeyValuePair(Of String, Byte())("ImageResize", {1, 10, 20, 30, 40}),
                                                            New KeyValuePair(Of String, Byte())("ChangeProgressiveColor", {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16})}
            ' Comme FrmPropPlug.Init : le contrôle reçoit ses options, puis la fenêtre se charge
            Using tFrm As New Form, tCtl As CtlOption = Plug(tCas.Key).GetOptControl()
                tFrm.Controls.Add(tCtl)
                ' Options is set once the control has a parent but before Show raises its Load,
                ' which is the order this test covers.
                tCtl.Options = tCas.Value
                tFrm.Show()
                Assert.Equal(tCas.Value, tCtl.Options)
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Image d'une ligne de pixels, nommée /d/a.png
    ''' </summary>
    Private Function Img(ParamArray pCouleurs() As Color) As ClsImage
        ' One pixel per colour along a single row in 24bpp, so every colour is opaque; /d/a.png is
        ' the path that the path-changing plug-ins are checked against.
        Dim tBmp As New Bitmap(pCouleurs.Length, 1, PixelFormat.Format24bppRgb)
        For tX As Integer = 0 To pCouleurs.Length - 1
            tBmp.SetPixel(tX, 0, pCouleurs(tX))
        Next
        Return New ClsImage(tBmp, "/d/a.png", ImageFormat.Png)
    End Function

    Private Function Couleurs(pImg As ClsImage) As Integer()
        ' Reads only row 0, matching the single row that Img builds.
        Return (From tX In Enumerable.Range(0, pImg.Image.Width) Select pImg.Image.GetPixel(tX, 0).ToArgb).ToArray
    End Function

    ''' <summary>
    ''' Validatable du contrôle chargé, puis après chaque réglage, dans l'ordre
    ''' </summary>
    Private Function Valides(Of T As CtlOption)(pNom As String, ParamArray pReglages() As Action(Of T)) As Boolean()
        Dim tRes As New List(Of Boolean)
        ' Options first shows the control in a form, so every Validatable value is read from a
        ' loaded control.
        Options(Of T)(pNom, Sub(c)
                                tRes.Add(c.Validatable)
                                For Each tReglage As Action(Of T) In pReglages
                                    tReglage(c)
                                    tRes.Add(c.Validatable)
                                Next
                            End Sub)
        Return tRes.ToArray
    End Function
End Class
