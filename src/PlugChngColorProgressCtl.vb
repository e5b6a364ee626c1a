'Contrôle utilisé dans les plugs 'ChngColorProgress'

Friend NotInheritable Class PlugChngColorProgressCtl
    Inherits PlugIn.CtlOption


#Region "Propriétés InputTypes, OutputTypes, AllowedActions, Options"

    Public Overrides ReadOnly Property AllowedActions() As PlugIn.CtlOption.EAllowedActions
        Get
            'Les options de ce plug sont validées par les boutons 
            'Applique et Annule
            Return PlugIn.CtlOption.EAllowedActions.ApplyCancel
        End Get
    End Property

    Public Overrides Property Options() As Byte()
        Get
            'Lis les options dans les composants et les copie dans un tableau
            Dim ro(15) As Byte
            ' Four colours of four bytes, each stored alpha, red, green, blue: source 1 at 0,
            ' source 2 at 4, destination 1 at 8, destination 2 at 12. Each value fits a byte
            ' because the controls run from 0 to 255.
            ro(0) = UDSrc1A.Value
            ro(1) = UDSrc1R.Value
            ro(2) = UDSrc1V.Value
            ro(3) = UDSrc1B.Value
            ro(4) = UDSrc2A.Value
            ro(5) = UDSrc2R.Value
            ro(6) = UDSrc2V.Value
            ro(7) = UDSrc2B.Value
            ro(8) = UDDst1A.Value
            ro(9) = UDDst1R.Value
            ro(10) = UDDst1V.Value
            ro(11) = UDDst1B.Value
            ro(12) = UDDst2A.Value
            ro(13) = UDDst2R.Value
            ro(14) = UDDst2V.Value
            ro(15) = UDDst2B.Value
            Return ro
        End Get
        Set(ByVal Value As Byte())

            'Vérifie la taille du tableau d'options
            If Value.Length <> 16 Then Exit Property

            'Lis les options dans le tableau et les copie dans les composants
            UDSrc1A.Value = Value(0)
            ' Keep this order matched to the getter, with alpha first in each group of four.
            UDSrc1R.Value = Value(1)
            UDSrc1V.Value = Value(2)
            UDSrc1B.Value = Value(3)
            UDSrc2A.Value = Value(4)
            UDSrc2R.Value = Value(5)
            UDSrc2V.Value = Value(6)
            UDSrc2B.Value = Value(7)
            UDDst1A.Value = Value(8)
            UDDst1R.Value = Value(9)
            UDDst1V.Value = Value(10)
            UDDst1B.Value = Value(11)
            UDDst2A.Value = Value(12)
            UDDst2R.Value = Value(13)
            UDDst2V.Value = Value(14)
            UDDst2B.Value = Value(15)


        End Set
    End Property

    Public Overrides ReadOnly Property Validatable() As Boolean
        Get
            ' True only when the source colours differ in at least one channel and the destination
            ' colours do too. With every control at its default of 255, this is false.
            Return (UDSrc1R.Value <> UDSrc2R.Value Or UDSrc1V.Value <> UDSrc2V.Value Or UDSrc1B.Value <> UDSrc2B.Value Or UDSrc1A.Value <> UDSrc2A.Value) And (UDDst1R.Value <> UDDst2R.Value Or UDDst1V.Value <> UDDst2V.Value Or UDDst1B.Value <> UDDst2B.Value Or UDDst1A.Value <> UDDst2A.Value)
        End Get
    End Property

#End Region

End Class
