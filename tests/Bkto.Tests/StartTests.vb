''' <summary>
''' Starting on Giro.txt must fill the remark list from CboAnm.txt (split, without duplicates,
''' sorted), set aktKonto to the file name without extension, and set PfadKonten to its folder with
''' a trailing separator.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartOeffnetHauptfensterMitAnmerkungen()
        Dim tabelle = SchreibeTabelle(NeuerOrdner())
        Dim liste As String() = Nothing
        Ablauf.Programm(tabelle,
            Ablauf.Bei(Of frmBankkonten)(Sub(f)
                                             liste = f.cboEditAnm.Items.Cast(Of Object).Select(Function(x) x.ToString()).ToArray()
                                             f.Close()
                                         End Sub))
        Assert.Equal({"Gehalt", "Miete", "Strom"}, liste)
        Assert.Equal("Giro", aktKonto)
        Assert.Equal(Path.GetDirectoryName(tabelle) & Path.DirectorySeparatorChar, PfadKonten)
    End Sub
End Class
