''' <summary>
''' This panel shows the progress of one ClsWorkThread. It shrinks itself so the empty filler panel
''' stays one pixel high.
''' </summary>
Friend NotInheritable Class CtlProgress


#Region "Declaration"

  ''' <summary>
  ''' Thread de travail en train de s'exécuter
  ''' </summary>
  ''' <remarks></remarks>
  Private WithEvents mWork As ClsWork.ClsWorkThread = Nothing
#End Region
#Region "Init"
    ''' <summary>
    ''' Affecte une nouveau thread al'instance et initialise l'instance
    ''' </summary>
    ''' <param name="pWork">Thread à observer</param>
    ''' <remarks></remarks>
    Public Sub Init(ByVal pWork As ClsWork.ClsWorkThread, ByVal pMaxNbOp As Integer)
        ' The overall bar counts plugins, so its maximum is the number of operations in the chain.
        Me.PBOp.Maximum = pMaxNbOp
        Me.mWork = pWork
    End Sub
#End Region
    ''' <summary>
    ''' Animation de re-dimensionnement: 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PanEmpty_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanEmpty.Resize

        ' Any size change restarts the shrink animation.
        Me.TSize.Enabled = True
    End Sub

    Private Sub TSize_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSize.Tick
        ' PanEmpty fills the leftover space, so changing the control height changes PanEmpty by
        ' the same amount. For example, a 30 pixel filler shrinks the control by 29 in one tick.
        If Me.PanEmpty.Height > 1 Then
            Me.Height -= Me.PanEmpty.Height - 1
        ElseIf Me.PanEmpty.Height < 1 Then
            Me.Height += 1
        Else
            TSize.Enabled = False
        End If
    End Sub

    'Pour suppirmer la ligne duclient
    Private Sub CtlProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The extra pixel triggers Resize, which starts the shrink timer when the panel loads.
        Me.PanEmpty.Height += 1
    End Sub

    Private Sub mWork_Progress(ByVal sender As Object, ByVal e As ClsWork.ClsWorkThread.ProgressEventArgs) Handles mWork.Progress
        ' This ignores reports from a worker the panel no longer observes.
        If Not Me.mWork Is sender Then
            Exit Sub
        End If

        ' Invoke blocks the event thread until the UI update finishes. That, together with the
        ' event thread's pause, paces the refresh.
        If Me.InvokeRequired Then
            Me.Invoke(New EventHandler(Of ClsWork.ClsWorkThread.ProgressEventArgs)(AddressOf mWork_Progress), New Object() {sender, e})
            Exit Sub
        End If


        'Affecte le nom du plug éxécuté
        Me.LblOpName.Text = e.Plug.Name
        'Et sa barre de progression global
        If Me.PBOp.Maximum >= e.IndexPlug + 1 Then
            Me.PBOp.Value = e.IndexPlug + 1
        End If


        Me.PBDetail.Maximum = e.Max

        ' A step value above the new maximum is skipped for the same reason.
        If e.Value <= e.Max Then
            Me.PBDetail.Value = e.Value
        End If

        'Affecte les valeur max et act
        Me.GP.Text = String.Format(Me.PBOp.Value & "/" & Me.PBOp.Maximum & " : {0}", e.Image.FileName)
    End Sub

    Private Sub mWork_ThreadStoped(ByVal pSender As ClsBaseThread) Handles mWork.ThreadStoped
        If Not Me.mWork Is pSender Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            Me.Invoke(New ClsBaseThread.EvtThreadStoped(AddressOf mWork_ThreadStoped), pSender)
            Exit Sub
        End If

        ' Clearing mWork makes IsFree true, so the panel can take another worker.
        Me.mWork = Nothing
        Me.LblOpName.Text = "Aucun fichier en cours"
        Me.PBDetail.Maximum = 1
        Me.PBDetail.Value = 1
        Me.PBOp.Maximum = 1
        Me.PBOp.Value = 1
        Me.GP.Text = "Aucun fichier en cours"

    End Sub

    Public ReadOnly Property IsFree() As Boolean
        Get
            Return mWork Is Nothing
        End Get
    End Property

End Class
