' Remplaçant (stand-in) de l'annuaire WinNT de Windows, qui manque ici : ce n'est pas le
' System.DirectoryServices du framework, seulement les membres qu'appelle frmMain.
' Le réseau est lu dans le fichier texte que nomme la variable d'environnement WINNT_NETWORK,
' un objet par ligne : "<SchemaClassName> <chemin sous WinNT://>", par exemple
' "Domain WORKGROUP" ou "Computer WORKGROUP/localhost".
' Un fichier absent lève une exception, comme l'annuaire réel sans réseau.

Namespace System.DirectoryServices

    Public Class DirectoryEntry

        Private Const sRACINE As String = "WinNT:"
        Private sChemin As String = ""
        Private sClasse As String = ""

        Public Property Path() As String
            Get
                Return sChemin
            End Get
            Set(ByVal Value As String)
                sChemin = Value
            End Set
        End Property

        ' Dernier élément du chemin
        Public ReadOnly Property Name() As String
            Get
                Return sChemin.Substring(sChemin.LastIndexOf("/") + 1)
            End Get
        End Property

        Public ReadOnly Property SchemaClassName() As String
            Get
                Return sClasse
            End Get
        End Property

        Public ReadOnly Property Children() As DirectoryEntries
            Get
                Return New DirectoryEntries(Me)
            End Get
        End Property

        ' Les objets du fichier placés juste sous ce chemin
        Friend Function oLireEnfants() As ArrayList
            Dim oEnfants As New ArrayList
            Dim sParent As String = ""
            If sChemin <> sRACINE Then sParent = sChemin.Substring(sRACINE.Length + 2) & "/"

            Dim sLigne As String
            For Each sLigne In File.ReadAllLines(Environment.GetEnvironmentVariable("WINNT_NETWORK"))
                sLigne = sLigne.Trim()
                Dim iEspace As Integer = sLigne.IndexOf(" ")
                If iEspace < 0 Then Continue For
                Dim sNom As String = sLigne.Substring(iEspace + 1).Trim()
                If Not sNom.StartsWith(sParent) OrElse sNom.Substring(sParent.Length).Contains("/") Then Continue For

                Dim oEnfant As New DirectoryEntry
                oEnfant.sChemin = sRACINE & "//" & sNom
                oEnfant.sClasse = sLigne.Substring(0, iEspace)
                oEnfants.Add(oEnfant)
            Next
            Return oEnfants
        End Function

    End Class ' DirectoryEntry >>

    Public Class DirectoryEntries
        Implements IEnumerable

        Private oParent As DirectoryEntry

        Friend Sub New(ByVal oEntree As DirectoryEntry)
            oParent = oEntree
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return oParent.oLireEnfants().GetEnumerator()
        End Function

    End Class ' DirectoryEntries >>

End Namespace
