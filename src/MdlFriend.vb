''' <summary>
''' Shadows MsgBox for the project so every message box from MessageBox.Show gets a fixed line
''' pointing to the log or readme, with an OK button and no icon by default.
''' </summary>
Friend Module MdlFriend
    Function MsgBox(ByVal pMessage As String, Optional ByVal pTitle As String = "", Optional ByVal pButtons As _
                    MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal pIcon As MessageBoxIcon = MessageBoxIcon.None) As DialogResult
        Return Windows.Forms.MessageBox.Show(pMessage & vbCrLf & "Pour plus d'information consultez le journal ou le fichier readme.txt", pTitle, pButtons, pIcon)
    End Function
End Module
