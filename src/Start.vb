''' <summary>
''' Start des Programms: das einzige Argument ist die Tabellendatei des Kontos.
''' </summary>
Module Start
    Public Sub Main(ByVal args() As String)
        If args.Length > 0 Then
            PfadTabelle = IO.Path.GetFullPath(args(0))
            PfadKonten = IO.Path.GetDirectoryName(PfadTabelle) & IO.Path.DirectorySeparatorChar
            aktKonto = IO.Path.GetFileNameWithoutExtension(PfadTabelle)
        Else
            PfadTabelle = ""
            PfadKonten = AppDomain.CurrentDomain.BaseDirectory
        End If
        PfadUser = PfadKonten
        Application.EnableVisualStyles()
        Application.Run(frmBankkonten)
    End Sub
End Module
