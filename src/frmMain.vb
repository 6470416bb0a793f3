Imports System.Net
Imports System.DirectoryServices


Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur Windows Form "

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez le code d'initialisation après l'appel à InitializeComponent

    End Sub

#End Region


    ''' <summary>
    ''' Runs the whole job at load: fills the tree, writes Ips.txt next to the executable, then End
    ''' stops the process whether or not the listing succeeded.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DirEntry As New DirectoryEntry() ' déclaration d'un objet DirectoryEntry
        Const  sNOM_FIC_IPS As String = "Ips.txt"

        Dim sNomFicIps As String ' Full path of the file
        sNomFicIps = Application.StartupPath & "\" & sNOM_FIC_IPS

        Try
            DirEntry.Path = "WinNT:"           ' on précise le chemin sur la DirectoryEntry
            ' Tous les domaines
            Dim oitem As DirectoryEntry
            Dim oData As New System.Text.StringBuilder

            For Each oitem In DirEntry.Children       ' une instruction de boucle pour parcourir les domaines

                Select Case oitem.SchemaClassName
                    Case "Domain" ' si on a trouvé un domaine
                        Dim nodeFils As New TreeNode(oitem.Name)
                        TreeView1.Nodes.Add(nodeFils)
                        Dim oDom As New DirectoryEntry

                        ' Tous les ordinateurs
                        Dim oComputer As DirectoryEntry

                        oDom.Path = "WinNT://" + oitem.Name
                        oData.Append(vbNewLine & oitem.Name & vbNewLine)
                        For Each oComputer In oDom.Children ' une instruction de boucle pour parcourir les ordinateurs

                            Dim TreeNodeI As New TreeNode(oComputer.Name)
                            Select Case oComputer.SchemaClassName
                                Case "Computer" 'si on a trouvé un ordinateur
                                    nodeFils.Nodes.Add(TreeNodeI)
                                    ' A failed lookup returns Nothing, giving a line like "    PC1
                                    ' - " with no address.
                                    TextBox1.Text = GetIPAddress(TreeNodeI.Text)
                                    oData.Append("    " & TreeNodeI.Text & " - " & TextBox1.Text & vbNewLine)
                            End Select
                        Next oComputer
                End Select
            Next oitem
            ' Ecrit les données dans le fichier
            bEcrireFichier(sNomFicIps, oData.ToString)
        Catch ex As Exception
            ' Any failure here happens before the file is written, so Ips.txt keeps its previous
            ' content.
            MsgBox("Impossible de se connecter à Active Directory")
        Finally
            DirEntry = Nothing
        End Try
        End
    End Sub

    Private Sub CmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSend.Click
        If Not txtcomputer.Text = "" And Not txtmessage.Text = "" Then
            ' Quotes are stripped so the name stays one quoted argument.
            Shell("net send """ & Replace(txtcomputer.Text, """", "") & """ " & txtmessage.Text, AppWinStyle.MinimizedFocus)
        txtmessage.Text = ""
        txtmessage.Focus()
        End If

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Domain nodes can be selected too, so their names get looked up like computers.
        txtcomputer.Text = TreeView1.SelectedNode.Text

        TextBox1.Text = GetIPAddress(txtcomputer.Text)
    End Sub
    Public Function GetIPAddress(ByVal CompName As String) As String

   Dim cHost As IPHostEntry
   Dim ipAddr As IPAddress
   Try
    cHost = Dns.GetHostByName(CompName)
    ' Only the first address is used. Address works only for IPv4, so an IPv6 first entry throws
    ' and the function returns Nothing.
    ipAddr = New IPAddress(cHost.AddressList(0).Address)
    GetIPAddress = ipAddr.ToString()
    cHost = Nothing
   Catch ex As Exception
  End Try
End Function

    Private Sub CmdPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPing.Click
        ' Pings the resolved address, not the name. It is empty when the last lookup failed.
        Shell("PING """ & Replace(TextBox1.Text, """", "") & """", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub CmdSendAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSendAll.Click
        Shell("net send ALL " & txtmessage.Text, AppWinStyle.MinimizedFocus)
    End Sub
End Class
