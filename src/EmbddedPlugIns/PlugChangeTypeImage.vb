' Changes an image's pixel format. The options bytes hold the target PixelFormat as UTF-8 decimal
' text. DoWork builds a blank bitmap of that format at the source size and copies every pixel into
' it, and ToString(pOption) turns the same bytes into a readable label. PlugChangeTypeImageCtl,
' returned by GetOptControl, writes the bytes in this form from its Options getter. Any failure is
' logged and the caller gets the input image back.
Option Explicit On
Option Strict On

Imports System.Drawing.Imaging
Imports TraitementImage.PlugIn
Imports LanvoZo.NHLog
Imports System.Text

Namespace EmbddedPlugIns
Friend NotInheritable Class PlugChangeTypeImage
    Implements IPlugIn
    Public ReadOnly Property Author() As String Implements TraitementImage.PlugIn.IPlugIn.Author
        Get
            Return "Jean Dupont, jean.dupont@mail.example (Fr/En)"
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements TraitementImage.PlugIn.IPlugIn.Description
        Get
            Return "Ce plugin change le format de l'image (le format des pixels)"
        End Get
    End Property

    Public Function DoWork(ByVal pImage As TraitementImage.PlugIn.ClsImage, ByVal pOptions() As Byte) As TraitementImage.PlugIn.ClsImage Implements TraitementImage.PlugIn.IPlugIn.DoWork
        Try
            ' The bytes are read as text and then as an integer, so options that aren't UTF-8
            ' decimal digits throw here and the Catch returns the unchanged input.
            Dim tPxlTy As Drawing.Imaging.PixelFormat = CType(CInt(Encoding.UTF8.GetString(pOptions)), Drawing.Imaging.PixelFormat)
            ' Only the size is taken from the source, and the new bitmap starts empty in the
            ' requested format, so every pixel has to be copied below.
            Dim tNewImg As New TraitementImage.PlugIn.ClsImage(pImage, New Bitmap(pImage.Image.Size.Width, pImage.Image.Size.Height, tPxlTy))
            Dim tMaxY As Integer = tNewImg.Image.Size.Height - 1
            For Y As Integer = 0 To tNewImg.Image.Size.Height - 1
                For X As Integer = 0 To tNewImg.Image.Size.Width - 1
                    tNewImg.Image.SetPixel(X, Y, pImage.Image.GetPixel(X, Y))
                Next
                ' Progress is raised once per finished row, with the last row index as the
                ' maximum. For a 100-row image the final report is 99 of 99.
                RaiseEvent Progress(pImage, tMaxY, Y)
            Next
            Return tNewImg
        Catch ex As Exception
            LanvoZo.NHLog.NHLog.AddLog("PlugChangeTypeImage.DoWork", "Exception : " & ex.ToString, LanvoZo.NHLog.NHLog.EPrio.Erreur)
        End Try
        Return pImage
    End Function

    Public Function GetOptControl() As TraitementImage.PlugIn.CtlOption Implements TraitementImage.PlugIn.IPlugIn.GetOptControl
        Return New PlugChangeTypeImageCtl
    End Function

    Public ReadOnly Property Name() As String Implements TraitementImage.PlugIn.IPlugIn.Name
        Get
            Return "Change le type d'image"
        End Get
    End Property

    Public Event Progress As TraitementImage.PlugIn.IPlugIn.EvtProgress Implements TraitementImage.PlugIn.IPlugIn.Progress

    Public Overloads Overrides Function ToString() As String Implements TraitementImage.PlugIn.IPlugIn.ToString
        Return Name
    End Function

    ''' <summary>
    ''' Only the two formats offered by the options panel get a label, and any other parsed value
    ''' shows as unknown. Text that doesn't parse is logged, and its exception text is returned as
    ''' the description.
    ''' </summary>
    Public Overloads Function ToString(ByVal pOption() As Byte) As String Implements TraitementImage.PlugIn.IPlugIn.ToString
        Try
            Dim tTxt As String = ""
            Dim tPxlTy As Drawing.Imaging.PixelFormat = CType(CInt(Encoding.UTF8.GetString(pOption)), Drawing.Imaging.PixelFormat)
            If tPxlTy = System.Drawing.Imaging.PixelFormat.Format24bppRgb Then
                tTxt = "24 bits par pixel (R 8,G 8,B 8)"
            ElseIf tPxlTy = System.Drawing.Imaging.PixelFormat.Format32bppArgb Then
                tTxt = "32 bits par pixel (R 8,G 8,B 8,A 8)"
            Else
                tTxt = "Inconnu"
            End If
            Return "Changer la coloration de l'image en : " & tTxt
        Catch ex As Exception
            LanvoZo.NHLog.NHLog.AddLog("PlugChangeTypeImage.ToString", "Exception : " & ex.ToString, LanvoZo.NHLog.NHLog.EPrio.Erreur)
            Return ex.ToString
        End Try
    End Function

    Public ReadOnly Property PluginType() As TraitementImage.PlugIn.IPlugIn.EPluginType Implements TraitementImage.PlugIn.IPlugIn.PluginType
        Get
            Return IPlugIn.EPluginType.Graphic
        End Get
    End Property
End Class
End Namespace
