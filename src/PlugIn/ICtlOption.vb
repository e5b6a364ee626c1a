Namespace PlugIn
''' <Resume>
''' Interface d'un controle d'option
''' </Resume>
Public Interface ICtlOption

    ''' <summary>
    ''' Handlers receive the sending control and the ClsImage concerned, per EvtRefreshPreview.
    ''' </summary>
    Event RefreshPreview As EvtRefreshPreview

#Region "Interface utilisateur"
#Region "Fonctions"
    ''' <Resume>
    ''' Applique les modifications sur l'image 
    ''' </Resume>
    Sub ApplyModif()
    ''' <Resume>
    ''' Remet les modifications par default
    ''' </Resume>
    Sub ResetModif()
    ''' <Resume>
    ''' Annule les modifications de l'image 
    ''' </Resume>
    Sub CancelModif()
    ''' <Resume>
    ''' Remet les options à leurs valeurs par default
    ''' </Resume>
    Sub ApplyDefault()
#End Region
#Region "Proprietes"
#Region "En lecture seule"
    ''' <Resume>
    ''' Retourne les actions utilisables apres l'obtension d'un controle d'option
    ''' </Resume>
    ReadOnly Property AllowedActions() As CtlOption.EAllowedActions
    ''' <Resume>
    ''' Indique si l'image peut etre validé
    ''' </Resume>
    ReadOnly Property Validatable() As Boolean
#End Region
#Region "Lecture / Ecriture"
    ''' <Resume>
    ''' Accede aux options utilisateur
    ''' </Resume>
    Property Options() As Byte()
#End Region
#End Region
#End Region


#Region "Interface interne"
#Region "Fonctions"
    ''' <Resume>
    ''' Calcul l'image
    ''' </Resume>
    Sub CalcImg(ByVal pImg As ClsImage)
#End Region
#End Region

    ''' <summary>
    ''' pSender is typed as the CtlOption base class, not this interface, so handlers can reach
    ''' members that are only on CtlOption.
    ''' </summary>
    Delegate Sub EvtRefreshPreview(ByVal pSender As CtlOption, ByVal pImage As ClsImage)
End Interface
End Namespace
