''' <summary>
''' Option editor for the crop plug-in: it holds four colour channel values and packs them into the
''' five-byte array that DoWork reads, and its defaults and setter keep that layout.
''' </summary>
Friend NotInheritable Class PlugResizeImageCtl
    Inherits PlugIn.CtlOption

    Public Overrides Sub ApplyDefault()
        ' The default neutral colour is opaque white, with every channel at 255.
        UDR.Value = 255
        UDV.Value = 255
        UDB.Value = 255
        UDA.Value = 255
    End Sub

    Public Overrides Sub ApplyModif()
        MyBase.ApplyModif()
    End Sub

    Public Overrides Sub CancelModif()
        MyBase.CancelModif()
    End Sub

    Public Overrides Property Options() As Byte()
        Get
            ' Marker 1 comes first, then red, green, blue and alpha, which matches the argument
            ' order DoWork passes to Color.FromArgb.
            Return New Byte() {1, Convert.ToByte(UDR.Value), Convert.ToByte(UDV.Value), Convert.ToByte(UDB.Value), Convert.ToByte(UDA.Value)}
        End Get
        Set(ByVal Value() As Byte)
            ' An array of another length, or one without the marker, is ignored and the current
            ' values stay as they are.
            If Value.Length = 5 Then
                If Value(0) <> 1 Then
                    Exit Property
                End If

                UDR.Value = Value(1)
                UDV.Value = Value(2)
                UDB.Value = Value(3)
                UDA.Value = Value(4)
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property AllowedActions() As PlugIn.CtlOption.EAllowedActions
        Get
            Return PlugIn.CtlOption.EAllowedActions.CanDefault
        End Get
    End Property

    Public Overrides Sub ResetModif()
        MyBase.ResetModif()
    End Sub

    Public Overrides ReadOnly Property Validatable() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
