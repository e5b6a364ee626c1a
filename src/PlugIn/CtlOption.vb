Namespace PlugIn
    ''' <summary>
    ''' Widget d'option d'un plug in
    ''' </summary>
    Public Class CtlOption
        Inherits UserControl

        Implements ICtlOption

        ''' <summary>
        ''' Indique les actions disponible sur l'image
        ''' </summary>
        Enum EAllowedActions
            ''' <summary>
            ''' Valider les options de plugin
            ''' </summary>
            ApplyCancel = 0
            ''' <summary>
            ''' Remettre par defaut les options
            ''' </summary>
            CanReset = 1
            ''' <summary>
            ''' Re-initialiser les options
            ''' </summary>
            CanDefault = 2
            ''' <summary>
            ''' A la demande d'apercu mettre a jour un apercu
            ''' </summary>
            CanPreview = 4
            ''' <summary>
            ''' Mettre a jour l'apercu a chaque modification des options
            ''' </summary>
            OnFly = 8
        End Enum

        ''' <summary>
        ''' L'image a ete modifie depuis le controle d'option
        ''' Une autre image peut s'afficher en attente d'apercu 
        ''' </summary>
        ''' <param name="pSender">Controle</param>
        ''' <param name="pImage">Image</param>
        Public Event RefreshPreview(ByVal pSender As CtlOption, ByVal pImage As ClsImage) Implements ICtlOption.RefreshPreview
        ''' <summary>
        ''' Apply le changement dans l'image
        ''' </summary>
        Public Overridable Sub ApplyModif() Implements ICtlOption.ApplyModif

        End Sub

        ''' <summary>
        ''' Apply le changement dans l'image
        ''' </summary>
        Public Overridable Sub ResetModif() Implements ICtlOption.ResetModif

        End Sub

        ''' <summary>
        ''' Annule les changements effectues dans l'image
        ''' </summary>
        Public Overridable Sub CancelModif() Implements ICtlOption.CancelModif

        End Sub

        ''' <summary>
        ''' Renvois les action que peut gerer le controle
        ''' </summary>
        Public Overridable ReadOnly Property AllowedActions() As EAllowedActions Implements ICtlOption.AllowedActions
            Get

            End Get
        End Property

        ''' <summary>
        ''' Renvoie true si le controle est validable
        ''' </summary>
        Public Overridable ReadOnly Property Validatable() As Boolean Implements ICtlOption.Validatable
            Get
                ' By default the control always accepts validation. A subclass overrides this to
                ' block Apply while its input is incomplete.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Applique les options à l'image
        ''' </summary>
        Public Overridable Sub ApplyDefault() Implements ICtlOption.ApplyDefault

        End Sub

        ''' <summary>
        ''' Option a stocker
        ''' </summary>
        Public Overridable Property Options() As Byte() Implements ICtlOption.Options
            Get
                ' An empty array means there are no options to store. The base setter discards its
                ' value, so a subclass that keeps options must override both accessors.
                Return {}
            End Get
            Set(ByVal value As Byte())

            End Set
        End Property

        ''' <summary>
        ''' Applique les options à l'image
        ''' </summary>
        Public Overridable Sub CalcImg(ByVal pImg As ClsImage) Implements ICtlOption.CalcImg

        End Sub

        ''' <summary>
        ''' Leve l'event RefreshPreview
        ''' </summary>
        ''' <param name="pSender">Le controle</param>
        ''' <param name="pImage">L'image a modifier</param>
        Protected Sub RaiseEventRefreshPreview(ByVal pSender As CtlOption, ByVal pImage As ClsImage)
            ' This may be called from a processing thread. The event has to be raised on the
            ' control's UI thread because handlers touch controls.
            If Me.InvokeRequired() Then
                ' This re-enters this method on the UI thread. Invoke blocks the caller until the
                ' handlers finish. The delegate type must keep this method's signature.
                Me.Invoke(New ICtlOption.EvtRefreshPreview(AddressOf RaiseEventRefreshPreview), pSender, pImage)
            Else
                ' Handler exceptions are logged and swallowed, so a failing preview never stops
                ' the caller.
                Try
                    RaiseEvent RefreshPreview(pSender, pImage)
                Catch ex As Exception
                    LanvoZo.NHLog.NHLog.AddLog("CtlOption.RaiseEventRefreshPreview", "Exception : " & ex.ToString(), LanvoZo.NHLog.NHLog.EPrio.Erreur)
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Le controle doit remplire toute la fenetre, on force le Dock a DockStyle.Fill
        ''' </summary>
        Public Overloads Overrides Property Dock() As System.Windows.Forms.DockStyle
            Get
                ' This always reports Fill, whatever was assigned.
                Return DockStyle.Fill

            End Get
            Set(ByVal value As System.Windows.Forms.DockStyle)
                ' The requested style is ignored so the panel always fills its host.
                MyBase.Dock = DockStyle.Fill
            End Set
        End Property
    End Class
End Namespace
