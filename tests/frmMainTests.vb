Imports System.Reflection
' Les gestionnaires de la fiche, sur une frmMain construite sans être affichée
Public Class frmMainTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own hidden form and its
    ''' own log path.
    ''' </summary>
    Private ReadOnly oFiche As New frmMain
    Private ReadOnly sJournal As String = Path.GetTempFileName()

    Public Sub New()
        ' GetTempFileName creates the file, and deleting it here lets a test treat the file's
        ' existence as proof that something was sent.
        File.Delete(sJournal)
        ' Sent messages are expected in this file, one "target: text" line each, as the asserts
        ' below show.
        Environment.SetEnvironmentVariable("NET_SEND_LOG", sJournal)
    End Sub

    ' PerformClick ne fait rien sur une fiche cachée : OnClick du bouton lance le gestionnaire
    Private Sub Cliquer(ByVal oBouton As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oBouton, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Polls up to 100 times at 100 ms, about 10 seconds, for a non-empty log, because the write
    ''' may land after the click returns. It then reads the file anyway, so a timeout shows the
    ''' actual content.
    ''' </summary>
    Private Function sLireJournal() As String
        Dim iEssai As Integer
        For iEssai = 1 To 100
            If File.Exists(sJournal) AndAlso File.ReadAllText(sJournal) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return File.ReadAllText(sJournal)
    End Function

    <Fact>
    Public Sub Send_EnvoieLeMessageEtLeVide()
        oFiche.txtcomputer.Text = "localhost"
        oFiche.txtmessage.Text = "salut tout le monde"
        Cliquer(oFiche.CmdSend)

        Assert.Equal("localhost: salut tout le monde" & vbLf, sLireJournal())
        Assert.Equal("", oFiche.txtmessage.Text)
    End Sub

    <Fact>
    Public Sub Send_SansNomOuSansMessage_NEnvoieRien()
        oFiche.txtmessage.Text = "sans destinataire"
        ' On a fresh form the computer box is still empty, so this click has a message but no
        ' target.
        Cliquer(oFiche.CmdSend)
        oFiche.txtcomputer.Text = "localhost"
        oFiche.txtmessage.Text = ""
        Cliquer(oFiche.CmdSend)
        ' Gives any send two seconds to create the log before checking that none was written.
        Threading.Thread.Sleep(2000)

        Assert.False(File.Exists(sJournal))
    End Sub

    <Fact>
    Public Sub SendAll_EnvoieATous()
        oFiche.txtmessage.Text = "bonjour"
        Cliquer(oFiche.CmdSendAll)

        Assert.Equal("ALL: bonjour" & vbLf, sLireJournal())
    End Sub

    <Fact>
    Public Sub Ping_LanceQuatreEchosVersLAdresse()
        oFiche.TextBox1.Text = "127.0.0.1"
        Cliquer(oFiche.CmdPing)

        ' Cherche le ping lancé parmi les processus
        Dim iEssai As Integer
        For iEssai = 1 To 50
            Dim sProcessus As String
            For Each sProcessus In Directory.GetDirectories("/proc")
                Try
                    If File.ReadAllText(sProcessus & "/cmdline") = "ping" & vbNullChar & "-c" & vbNullChar & "4" & vbNullChar & "127.0.0.1" & vbNullChar Then Return
                Catch
                End Try
            Next
            Threading.Thread.Sleep(100)
        Next
        Assert.True(False, "aucun ping -c 4 127.0.0.1")
    End Sub

    <Fact>
    Public Sub SelectionDUnNom_DonneSonAdresse()
        ' Mono ne lève AfterSelect qu'une fois le handle de l'arbre créé
        Dim iHandle As IntPtr = oFiche.TreeView1.Handle
        Dim oNoeud As New TreeNode("localhost")
        oFiche.TreeView1.Nodes.Add(oNoeud)
        ' Setting SelectedNode raises AfterSelect, whose handler must fill in the name and its
        ' resolved address.
        oFiche.TreeView1.SelectedNode = oNoeud

        Assert.Equal("localhost", oFiche.txtcomputer.Text)
        Assert.Equal("127.0.0.1", oFiche.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub GetIPAddress_ResoutOuRendNothing()
        Assert.Equal("127.0.0.1", oFiche.GetIPAddress("localhost"))
        ' The .invalid top-level domain never resolves, so Nothing is expected instead of an
        ' exception.
        Assert.Null(oFiche.GetIPAddress("poste-introuvable.invalid"))
    End Sub

End Class
