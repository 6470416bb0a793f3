' Le programme lancé comme par ses utilisateurs : son propre processus, sur un réseau écrit ici
Public Class DemarrageTests

    Private ReadOnly sDossier As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly sIps As String = Path.Combine(sDossier, "Ips.txt")

    ''' <summary>
    ''' Runs the built MyLanApp.exe under mono as its own process. WINNT_NETWORK points the
    ''' directory stub at the network file sReseau, and MONO_IOMAP=all lets mono accept
    ''' Windows-style paths.
    ''' </summary>
    Private Function oLancer(ByVal sReseau As String) As Process
        Dim oInfo As New ProcessStartInfo("mono", """" & Path.Combine(sDossier, "MyLanApp.exe") & """")
        oInfo.UseShellExecute = False
        oInfo.EnvironmentVariables("WINNT_NETWORK") = sReseau
        oInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(oInfo)
    End Function

    <Fact>
    Public Sub Demarrage_EcritIpsTxtEtFinit()
        Dim sReseau As String = Path.GetTempFileName()
        ' Only the two Computer entries are expected in Ips.txt. The unresolvable .invalid host
        ' gets an empty address, and the User entry is left out.
        File.WriteAllLines(sReseau, New String() {"Domain WORKGROUP", "Computer WORKGROUP/localhost", "User WORKGROUP/invite", "Computer WORKGROUP/poste-introuvable.invalid"})
        ' Deleting first means the later read can only succeed if this run wrote the file.
        File.Delete(sIps)

        Using oProcessus As Process = oLancer(sReseau)
            ' WaitForExit returns False after 60 seconds if the program never finishes.
            Assert.True(oProcessus.WaitForExit(60000))
            Assert.Equal(0, oProcessus.ExitCode)
        End Using
        Assert.Equal(vbCrLf & "WORKGROUP" & vbCrLf & "    localhost - 127.0.0.1" & vbCrLf & "    poste-introuvable.invalid - " & vbCrLf, File.ReadAllText(sIps))
    End Sub

    <Fact>
    Public Sub Demarrage_SansReseau_LaisseIpsTxt()
        ' Seeding the file lets the test prove that a failed start leaves it untouched.
        File.WriteAllText(sIps, "liste précédente")

        ' reseau-absent.txt is never created, so the stub's file read throws.
        Using oProcessus As Process = oLancer(Path.Combine(sDossier, "reseau-absent.txt"))
            ' Le message d'erreur attend qu'on le ferme
            Assert.False(oProcessus.WaitForExit(5000))
            oProcessus.Kill()
        End Using
        Assert.Equal("liste précédente", File.ReadAllText(sIps))
    End Sub

    <Fact>
    Public Sub Demarrage_IpsTxtVerrouille_PrevientLUtilisateur()
        ' Un dossier du même nom empêche d'écrire le fichier, même en root
        File.Delete(sIps)
        Directory.CreateDirectory(sIps)
        Try
            ' GetTempFileName creates an empty file, giving a network with no entries.
            Using oProcessus As Process = oLancer(Path.GetTempFileName())
                ' Le message d'erreur attend qu'on le ferme
                Assert.False(oProcessus.WaitForExit(5000))
                oProcessus.Kill()
            End Using
        Finally
            ' Runs in Finally so the leftover directory cannot break later tests that write or
            ' delete Ips.txt.
            Directory.Delete(sIps)
        End Try
    End Sub

End Class
