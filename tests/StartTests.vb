''' <summary>
''' Starts the program on the shipped databases, then checks on the UI thread the message for a
''' missing start list, the lists offered and the year range, and finally reads the user and list
''' files directly for their columns and table.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_auf_den_ausgelieferten_Datenbanken()
        Starten()
        Auf(Sub()
                Assert.Contains("Sie haben keine Startliste ausgewählt (Nutzerverwaltung)!", Meldungen)
                Assert.Equal({"privat", "Geburtstage", "Termine " & Now.Year}, Deck.CBListen.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
                Assert.Equal("2018", Deck.CBJahrausw.Items(0).ToString())
                ' The year box runs from 2018 to ten years ahead, for example 2018 to 2036 in
                ' 2026.
                Assert.Equal(CStr(Now.Year + 10), Deck.CBJahrausw.Items(Deck.CBJahrausw.Items.Count - 1).ToString())
            End Sub)
        Dim Spalten = Nutzer("select name from pragma_table_info('benutzer')").Select(Function(z) CStr(z(0))).ToList()
        Assert.Contains("ftphlserver", Spalten) : Assert.Contains("ftphlkw", Spalten)
        Assert.Single(Daten("select name from sqlite_master where name = 'Handyliste'"))
    End Sub
End Class
