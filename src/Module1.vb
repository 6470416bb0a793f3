Imports System.IO
Imports System.Text

Module Module1

    Public Const sCauseErrPoss As String = "Le fichier est peut-être protégé en écriture ou bien verrouillé par une autre application"
    Public Const iCodePageWindowsLatin1252 As Integer = 1252


    ' Ecrit dans un fichier
    ' - Le chemin d'accès doit exister
    ' - Le fichier est créé s'il n'existe pas
    ' - Le fichier est auto-fermé, même en cas d'erreur
    ' - Si aucune erreur n'est survenue, retourne Vrai et sMsgErr vaut alors ""
    Public Function bEcrireFichier( _
        ByVal sCheminFichier As String, _
        ByVal sContenu As String, _
        Optional ByVal bPrompt As Boolean = True, _
        Optional ByRef sMsgErr As String = "" _
    ) As Boolean
        Try
            sMsgErr = ""
            ' Mode d'ouverture : écrase le contenu s'il existe déja
            ' Ferme le fichier, même en cas d'erreur
            Using objStreamWriter As New StreamWriter(sCheminFichier, False, System.Text.Encoding.GetEncoding(iCodePageWindowsLatin1252))
                objStreamWriter.Write(sContenu)
            End Using
            ' En cas d'erreur, le résultat reste Faux et sMsgErr en dit la cause
            bEcrireFichier = True
        Catch Ex As Exception
            sMsgErr = "Impossible d'écrire les données dans le fichier :" & vbCrLf & sCheminFichier & vbCrLf & sCauseErrPoss & vbCrLf & Ex.Message
            If bPrompt Then MsgBox(sMsgErr, MsgBoxStyle.Exclamation)
        End Try
    End Function ' bEcrireFichier >>

End Module ' Module1 >>
