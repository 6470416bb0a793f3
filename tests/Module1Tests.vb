''' <summary>
''' Checks bEcrireFichier through its return value and its error-message argument: writing to a
''' temporary file must succeed, clear the earlier message and produce the expected bytes, while
''' writing into an absent folder must fail and name the path.
''' </summary>
Public Class Module1Tests

    <Fact>
    Public Sub bEcrireFichier_EcritEnWindows1252()
        Dim sFichier As String = Path.GetTempFileName()
        Dim sMsgErr As String = "erreur précédente"

        Assert.True(bEcrireFichier(sFichier, "Elève é", False, sMsgErr))
        Assert.Equal("", sMsgErr)
        Assert.Equal(New Byte() {&H45, &H6C, &HE8, &H76, &H65, &H20, &HE9}, File.ReadAllBytes(sFichier))
    End Sub

    <Fact>
    Public Sub bEcrireFichier_Echec_DonneLeChemin()
        Dim sFichier As String = Path.Combine(Path.GetTempPath(), "dossier-absent", "Ips.txt")
        Dim sMsgErr As String = ""

        Assert.False(bEcrireFichier(sFichier, "x", False, sMsgErr))
        Assert.Contains(sFichier, sMsgErr)
    End Sub

End Class
