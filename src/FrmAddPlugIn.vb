' A modal dialog lets the user pick one plug-in from the shared ClsPlugIns.PlugIns collection and
' returns it to the caller. On load a list box is filled, and each selection shows that plug-in's
' author, description, name and a French label for its type. OK or a double-click stores the
' selected item in mPlug and hides the form. The ShowDialog overload returns mPlug only when the
' result is OK, otherwise Nothing. Refresh calls Init on the collection before the list is
' rebuilt.
Imports TraitementImage.PlugIn
Friend Class FrmAddPlugIn
    'cache le plug-in sélectionné
    Dim mPlug As IPlugIn = Nothing

#Region "Evènements"
    Private Sub FrmAddPlugIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshList()
    End Sub
#End Region

#Region "Méthodes privées"
    Private Sub RefreshList()
        LstPlugIn.Items.Clear()
        For Each lPlug As IPlugIn In ClsPlugIns.PlugIns
            LstPlugIn.Items.Add(lPlug)
        Next
        If LstPlugIn.Items.Count > 0 Then
            ' Setting index 0 raises SelectedIndexChanged, so the detail boxes are filled as soon
            ' as the list is shown.
            LstPlugIn.SelectedIndex = 0
        End If
    End Sub
#End Region

#Region "Bouttons"
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub
    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        ' With nothing selected, OK does nothing and the dialog stays open.
        If LstPlugIn.SelectedIndex = -1 Then
            Return
        End If
        mPlug = DirectCast(LstPlugIn.SelectedItem, IPlugIn)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub
    Private Sub CmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click
        ClsPlugIns.PlugIns.Init()
        RefreshList()
    End Sub

    Private Sub LstPlugIn_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstPlugIn.DoubleClick
        ' A double-click reuses the OK logic; the senders are never read, so Nothing is passed.
        CmdOK_Click(Nothing, Nothing)
    End Sub

    Private Sub LstPlugIn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstPlugIn.SelectedIndexChanged
        If LstPlugIn.SelectedIndex = -1 Then
            TxtAuthor.Text = ""
            TxtDescr.Text = ""
            TxtName.Text = ""
            TxtType.Text = ""
        Else
            TxtAuthor.Text = CType(LstPlugIn.SelectedItem, IPlugIn).Author
            TxtDescr.Text = CType(LstPlugIn.SelectedItem, IPlugIn).Description
            TxtName.Text = CType(LstPlugIn.SelectedItem, IPlugIn).Name
            ' "Inconnu" is kept when PluginType matches none of the four cases below.
            Dim lType As String = "Inconnu"
            Select Case CType(LstPlugIn.SelectedItem, IPlugIn).PluginType
                Case IPlugIn.EPluginType.FileName
                    lType = "Plugin de changement de nom de fichier"
                Case IPlugIn.EPluginType.FileType
                    lType = "Plugin de type de fichier"
                Case IPlugIn.EPluginType.Graphic
                    lType = "Plugin graphique"
                Case IPlugIn.EPluginType.NotDefine
                    lType = "Non définit"
            End Select
            TxtType.Text = lType
        End If
    End Sub
#End Region

#Region "Paramètres Obligatoires"
    Public Overloads Function ShowDialog(ByVal pOwner As Form) As IPlugIn
        If MyBase.ShowDialog(pOwner) = Windows.Forms.DialogResult.OK Then
            ' mPlug is set only in CmdOK_Click, so this is the item chosen when OK was last
            ' confirmed.
            Return mPlug
        Else
            Return Nothing
        End If
    End Function
#End Region
End Class
