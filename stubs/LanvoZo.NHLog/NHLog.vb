' Remplaçant (stub) de la bibliothèque de journal externe LanvoZo.NHLog, introuvable dans un registre :
' seuls les membres appelés par le programme, écrits d'après leurs appels.
''' <summary>
''' Journal texte de l'application : une ligne datée par message, dans un fichier à côté du programme
''' </summary>
Public NotInheritable Class NHLog

    ''' <summary>
    ''' Priorité d'un message
    ''' </summary>
    Public Enum EPrio
        Debug = 0
        Information = 1
        Moyen = 2
        Avertissement = 3
        Erreur = 4
    End Enum

    Private Shared mLock As New Object
    Private Shared mWriter As IO.StreamWriter = Nothing

    ''' <summary>
    ''' Ouvre (ou continue) le journal pNom.log dans le dossier du programme
    ''' </summary>
    Public Shared Sub CreateLog(ByVal pNom As String, ByVal pVersion As String, ByVal pDescription As String)
        SyncLock mLock
            If mWriter IsNot Nothing Then mWriter.Dispose()
            mWriter = New IO.StreamWriter(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, pNom & ".log"), True)
            mWriter.AutoFlush = True
        End SyncLock
        AddLog(pNom, "Ouverture du journal : " & pDescription & " version " & pVersion, EPrio.Information)
    End Sub

    ''' <summary>
    ''' Ajoute une ligne datée ; sans journal ouvert, le message est ignoré
    ''' </summary>
    Public Shared Sub AddLog(ByVal pSource As String, ByVal pMessage As String, ByVal pPrio As EPrio)
        SyncLock mLock
            If mWriter Is Nothing Then Exit Sub
            mWriter.WriteLine(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & vbTab & pPrio.ToString & vbTab & pSource & vbTab & pMessage)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Ferme le journal ; l'écriture est synchrone, pAttendre n'a donc rien à attendre
    ''' </summary>
    Public Shared Sub CloseLog(ByVal pAttendre As Boolean)
        SyncLock mLock
            If mWriter IsNot Nothing Then mWriter.Dispose()
            mWriter = Nothing
        End SyncLock
    End Sub
End Class
