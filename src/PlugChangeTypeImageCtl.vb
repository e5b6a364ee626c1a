' Options panel for the pixel-format plugin, listing 24-bit RGB and 32-bit ARGB for the user to
' pick from. Settings pass only through the Options property. It writes the selected entry as
' UTF-8 decimal text of the PixelFormat value, and when given such bytes it selects the matching
' entry. The Apply, Reset, Cancel and Default hooks and CalcImg do nothing, since the list
' selection is the panel's only state.
Option Strict On
Option Explicit On

Imports LanvoZo.NHLog
Imports System.Text

Friend NotInheritable Class PlugChangeTypeImageCtl
    Inherits TraitementImage.PlugIn.CtlOption

    ''' <summary>
    ''' Pairs a display label with its PixelFormat. ToString returns the label so the list shows it,
    ''' while Options reads PixelFormat from the selected entry.
    ''' </summary>
    Private Class ClsTypePixel
        Private mFormatName As String
        Private mPixelFormat As Drawing.Imaging.PixelFormat

        Public Sub New(ByVal pName As String, ByVal pFormat As Drawing.Imaging.PixelFormat)
            mFormatName = pName
            mPixelFormat = pFormat
        End Sub

        Public Overrides Function ToString() As String
            Return mFormatName
        End Function

        Public ReadOnly Property FormatName() As String
            Get
                Return mFormatName
            End Get
        End Property

        Public ReadOnly Property PixelFormat() As Drawing.Imaging.PixelFormat
            Get
                Return mPixelFormat
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Filled in Load, or by the Options setter when it comes first, as FrmPropPlug.Init does.
    ''' </summary>
    Private mLstPixFormat As New List(Of ClsTypePixel)

    Public Sub New()
        MyBase.New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub

#Region "New interface"
    Public Overrides Sub ApplyModif()
    End Sub

    Public Overrides Sub ResetModif()
    End Sub

    Public Overrides Sub CancelModif()
    End Sub

    Public Overrides Sub ApplyDefault()
    End Sub

    Public Overrides ReadOnly Property AllowedActions() As TraitementImage.PlugIn.CtlOption.EAllowedActions
        Get
            Return TraitementImage.PlugIn.CtlOption.EAllowedActions.ApplyCancel
        End Get
    End Property
#End Region

    Public Overrides Property Options() As Byte()
        Get
            Dim tPxlColor As Drawing.Imaging.PixelFormat = DirectCast(LstFormat.SelectedItem, ClsTypePixel).PixelFormat
            ' The enum's integer value is written as text, which is the form
            ' PlugChangeTypeImage.DoWork and ToString parse back.
            Return Encoding.UTF8.GetBytes(CStr(CInt(tPxlColor)))
        End Get
        Set(ByVal value As Byte())
            Try
                If mLstPixFormat.Count = 0 Then PlugChangeTypeImageCtl_Load(Me, EventArgs.Empty)
                ' Empty bytes, a format not in the list and text that fails to parse all end with
                ' the first entry, the 24-bit format, selected.
                If value.Length <> 0 Then
                    Dim tPxlColor As Drawing.Imaging.PixelFormat = CType(CInt(System.Text.Encoding.UTF8.GetString(value)), Drawing.Imaging.PixelFormat)
                    For Each tPxlClass As ClsTypePixel In mLstPixFormat
                        ' Enum Equals compares the underlying values. On a match the entry is
                        ' selected, and the early Return skips the fallback below that would reset
                        ' the selection to index 0.
                        If tPxlClass.PixelFormat.Equals(tPxlColor) Then
                            LstFormat.SelectedItem = tPxlClass
                            Return
                        End If
                    Next
                End If
                LstFormat.SelectedIndex = 0
            Catch ex As Exception
                ' Guarded because the exception may have come before the list was filled, and
                ' setting index 0 on an empty list would throw again.
                If LstFormat.Items.Count > 0 Then
                    LstFormat.SelectedIndex = 0
                End If
            End Try
        End Set
    End Property

    ''' <summary>
    ''' No preview is computed, and the image passed in is ignored.
    ''' </summary>
    Public Overloads Overrides Sub CalcImg(ByVal pImg As TraitementImage.PlugIn.ClsImage)

    End Sub

    ''' <summary>
    ''' The list must be filled before the selection is set; index 0, the 24-bit format, is the
    ''' default. Skips when the Options setter already filled the list, so its selection is kept.
    ''' </summary>
    Private Sub PlugChangeTypeImageCtl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mLstPixFormat.Count > 0 Then Exit Sub
        mLstPixFormat.Add(New ClsTypePixel("24 bits par pixel (R 8,G 8,B 8)", Drawing.Imaging.PixelFormat.Format24bppRgb))
        mLstPixFormat.Add(New ClsTypePixel("32 bits par pixel (R 8,G 8,B 8,A 8)", Drawing.Imaging.PixelFormat.Format32bppArgb))
        For Each tPxlClass As ClsTypePixel In mLstPixFormat
            LstFormat.Items.Add(tPxlClass)
        Next
        LstFormat.SelectedIndex = 0
    End Sub
End Class
