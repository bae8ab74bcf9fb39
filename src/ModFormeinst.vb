Imports System.Data.OleDb

''' <summary>Formularverwaltung: neues Formular anlegen, gewähltes Formular löschen.</summary>
Module ModFormeinst

    Public Sub NeuesFormular()
        NeuAufkl = InputBox("Bitte Namen für das neue Formular eingeben (max. 25 Zeichen, einzelne Wörter durch _ trennen)!", "Neues Formular", "neuer Formularname")
        ' VB compares a string with Nothing as an empty string, so a cancelled InputBox (which
        ' returns "") also exits here.
        If NeuAufkl = Nothing Or NeuAufkl = "neuer Formularname" Then
            Exit Sub
        ElseIf NeuAufkl.Length > 25 Then
            MessageBox.Show("Name ist länger als 25 Zeichen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        prüfDB = aktDB
        Tableprüf()
        If TableExists(NeuAufkl) Then
            MessageBox.Show("Der Name '" & NeuAufkl & "' ist schon vergeben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'ein Etikett 100 x 50 mm, Drucker, Papier und Qualität wie beim aktuellen Formular
        Dim Werte() As String = {"", NeuAufkl, "50", "100", "1", "1", "1", "0", "1", "0", "0", "0", "0", aktPapiergröße, aktDrucker, "0", aktDruckqualität, "1", "1"}
        ' Werte(0) is an empty first grid column. The parameter loop starts at 1, so the 18
        ' remaining values match the 18 listed columns in order.
        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        con.Open()
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into sysetik (etik, höhe, breite, aufklanz, inzei, inspa, bild, hoch, rdoben, rdlinks, zwzeil, zwspalt, papiergröße, ltztdrucker, backcolor, druckqualität, zoom, lire) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            For w As Integer = 1 To Werte.Length - 1
                ' OleDb ignores the parameter names and binds by position, so the order of Werte
                ' must follow the column list.
                cmd.Parameters.AddWithValue("?", Werte(w))
            Next
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Eintragung in 'sysetik' fehlgeschlagen!")
            cmd.Parameters.Clear()
            con.Close()
            ' If the insert fails, the sub stops before the form table and its sysdruinf column
            ' are created.
            Exit Sub
        End Try
        cmd.Parameters.Clear()
        con.Close()

        ' The form gets its own table plus a column of the same name in sysdruinf, which is the
        ' column FrmDruck reads and writes its printer info through.
        aktTab = NeuAufkl
        NeueTabelle()
        aktTab = "sysdruinf"
        NeueSpalte(NeuAufkl)

        ' The grid row uses the same array, so column 1 holds the name. Sorting and deletion both
        ' rely on column 1.
        FrmDeck.DgvFormulare.Rows.Add(Werte)
        FrmDeck.DgvFormulare.Sort(FrmDeck.DgvFormulare.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)
        FrmDeck.CBEtiketten.Items.Add(NeuAufkl)
        FrmDeck.CBEtiketten.SelectedItem = NeuAufkl
    End Sub

    Public Sub AusgewähltesFormularLöschen()
        ' The name is copied to a local, and every step below uses this copy.
        Dim Formularname As String = aktAufkl
        If MessageBox.Show("Soll das Formular '" & Formularname & "' mit allen Feldern gelöscht werden?", "Formular löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        con.Open()
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "delete from sysetik where etik = ?"
            cmd.Parameters.AddWithValue("?", Formularname)
            ' The sysetik row is deleted first. If that fails, the drop is skipped. The sysdruinf
            ' column is removed afterwards in either case.
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "drop table [" & Formularname & "]"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Löschen von '" & Formularname & "' fehlgeschlagen!")
        End Try
        cmd.Parameters.Clear()
        con.Close()
        aktTab = "sysdruinf"
        aktCol = Formularname
        Spalte_löschen()

        With FrmDeck
            ' Walking backwards keeps RemoveAt from shifting rows that are not yet visited.
            For z As Integer = .DgvFormulare.Rows.Count - 1 To 0 Step -1
                If .DgvFormulare.Item(1, z).Value.ToString = Formularname Then .DgvFormulare.Rows.RemoveAt(z)
            Next
            'zuletzt geöffnet ohne das gelöschte Formular
            Dim Rest As New List(Of String)(Letzte)
            Rest.RemoveAll(Function(Name) Name = Formularname)
            ' Letzte is compacted. For example, {A, X, B, "", ""} without X becomes {A, B, "", "",
            ' ""}. The menu needs at least five dropdown items.
            For l As Integer = 0 To 4
                If l < Rest.Count Then Letzte(l) = Rest(l) Else Letzte(l) = ""
                .ZuletztGeöffnetToolStripMenuItem.DropDownItems(l).Text = Letzte(l)
            Next
            'erst ein anderes Formular öffnen, dann das gelöschte aus der Liste nehmen
            For Each Name As String In .CBEtiketten.Items
                If Name <> Formularname Then .CBEtiketten.SelectedItem = Name : Exit For
            Next
            ' If no other form exists, nothing gets selected before the removal.
            .CBEtiketten.Items.Remove(Formularname)
        End With
    End Sub

    ''' <summary>Das als neu gespeicherte Formular bekommt in sysdruinf die Druckinfo des alten.</summary>
    Public Sub Druinf_übern()
        aktTab = "sysdruinf"
        ' The column is created first. Without it, the update below has no target.
        If Not NeueSpalte(NeuAufkl) Then
            MessageBox.Show("Die Spalte '" & NeuAufkl & "' konnte nicht angelegt werden!")
            Exit Sub
        End If
        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        con.Open()
        Try
            ' There is no WHERE clause, so every printer's row receives the old form's info in the
            ' new column.
            cmd.CommandText = "update sysdruinf set [" & NeuAufkl & "] = [" & aktAufkl & "]"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Übernahme der Druckinfo fehlgeschlagen!")
        End Try
        con.Close()
    End Sub
End Module
