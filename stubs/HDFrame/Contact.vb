' Stand-in for the missing HDFrame framework: the maker's contact dialog.
Namespace Contact

    ''' <summary>
    ''' The contact dialog of the maker, DALNONO.
    ''' </summary>
    Public NotInheritable Class DalnonoContact

        Private Sub New()
        End Sub

        ''' <summary>Shows the maker's contact text.</summary>
        Public Shared Sub Show()
            MessageBox.Show("DALNONO" & vbCrLf & vbCrLf & _
                            "Fragen zum Programm, zur Registrierung und zu Aktualisierungen richten Sie bitte an den Hersteller.", _
                            "Kontakt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

    End Class

End Namespace
