' Edits the application settings kept in settings.xml beside the executable through a Windows
' Forms dialog. On load, the form either builds a default document and writes it to disk or loads
' the existing file, then copies every element into the text boxes, combo boxes and check box. The
' in-memory XmlDocument is the shared state: Xml2Maske reads from it, Maske2Xml writes into it,
' and saving writes it back to the same file. Saving runs in a fixed order of validation with
' Plausi, transfer with Maske2Xml, then XmlDocument.Save, and it stops at the first step that
' fails.
Imports System.Xml
Imports System.Xml.XPath

Public Class frmSettings

    '--------------------------------------------------------------------------------------------
    ' Mutterdokument erzeugen
    '--------------------------------------------------------------------------------------------
    Dim xmlDoc As New XmlDocument
    ''' <summary>
    ''' Fixed path used for the existence check at load and for every save. xmlDoc above lives as
    ''' long as the form, so all handlers work on the same document.
    ''' </summary>
    Dim xmlDatei = Application.StartupPath & "\settings.xml"
    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any exception in this block ends the whole application through Application.Exit after
        ' the message. Examples are a file that is not well-formed XML, or Items(0) on a combo box
        ' without entries.
        Try
            'Datei vorhanden?
            If Dir(xmlDatei).Length = 0 Then
                'Nein -> erzeugen
                Dim declarationNode As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
                Dim Wurzel As XmlElement = xmlDoc.CreateElement("SETTINGS")
                ' DocumentElement is still Nothing here, so InsertBefore places the declaration at
                ' the end of the empty document, and the root appended next follows it.
                xmlDoc.InsertBefore(declarationNode, xmlDoc.DocumentElement)
                xmlDoc.AppendChild(Wurzel)
                'Verzeichnis hinzufügen
                Dim Element As XmlElement = xmlDoc.CreateElement("VerzZert")
                ' Default folders sit below the startup path and end in a backslash, the same form
                ' the two folder buttons produce.
                Element.InnerText = Application.StartupPath & "\ka_zertifikate\"
                Wurzel.AppendChild(Element)
                'Verzeichnis hinzufügen
                Element = xmlDoc.CreateElement("VerzProt")
                Element.InnerText = Application.StartupPath & "\logs\"
                Wurzel.AppendChild(Element)
                'OrtTyp
                Element = xmlDoc.CreateElement("OrtTyp")
                ' Default combo values take each list's first entry, so the combo boxes must
                ' already hold their items when Load runs.
                Element.InnerText = cbxOrtTyp.Items(0)
                Wurzel.AppendChild(Element)
                'OrtNummer
                Element = xmlDoc.CreateElement("OrtNummer")
                Element.InnerText = "1"
                Wurzel.AppendChild(Element)
                'OrtOrgID
                Element = xmlDoc.CreateElement("OrtOrgID")
                Element.InnerText = "55"
                Wurzel.AppendChild(Element)
                'TermTyp
                Element = xmlDoc.CreateElement("TermTyp")
                Element.InnerText = cbxTermTyp.Items(0)
                Wurzel.AppendChild(Element)
                'TermNr
                Element = xmlDoc.CreateElement("TermNr")
                Element.InnerText = "1"
                Wurzel.AppendChild(Element)
                'TermOrgID
                Element = xmlDoc.CreateElement("TermOrgID")
                Element.InnerText = "55"
                Wurzel.AppendChild(Element)
                'TransOrgID
                Element = xmlDoc.CreateElement("TransOrgID")
                Element.InnerText = "55"
                Wurzel.AppendChild(Element)
                'TransRolle
                Element = xmlDoc.CreateElement("TransRolle")
                Element.InnerText = cbxTransRolle.Items(0)
                Wurzel.AppendChild(Element)
                'TransLfdNr
                Element = xmlDoc.CreateElement("TransLfdNr")
                Element.InnerText = "1"
                Wurzel.AppendChild(Element)
                'Kontrollnachweis
                Element = xmlDoc.CreateElement("Kontrollnachweis")
                ' Stored as the text False. Xml2Maske treats anything other than exactly True as
                ' unchecked.
                Element.InnerText = "False"
                Wurzel.AppendChild(Element)

                'Dokument speichern
                xmlDoc.Save(xmlDatei)
            Else
                'Datei laden
                xmlDoc.XmlResolver = Nothing
                ' With the resolver set to Nothing, Load does not fetch external DTDs or entities
                ' that the file refers to.
                xmlDoc.Load(xmlDatei)
            End If

            'Daten in Felder übertragen
            Xml2Maske()

        Catch ex As Exception
            'Fehlertext ausgeben
            MsgBox(ex.Message, MsgBoxStyle.Critical, "exception")
            'Abbruch
            Application.Exit()
        End Try
    End Sub
    '----------------------------------------------
    ' Inhalt der XML-Datei in die Felder übernehmen
    '-----------------------------------------------
    Private Sub Xml2Maske()
        ' Copies each element's text into its control in document order. Cancel also calls this to
        ' throw away unsaved edits by reloading from the in-memory document, not from disk.
        Try

            Dim rk2 As XmlNode
            ' This selects the root element from the document node. If any element is missing,
            ' SelectSingleNode returns Nothing and the Catch ends the transfer with a message, so
            ' that field and every later one keep their current values.
            rk2 = xmlDoc.SelectSingleNode("SETTINGS")
            'VerzZert
            txtVerzZert.Text = rk2.SelectSingleNode("VerzZert").InnerText
            'VerzProt
            txtVerzProt.Text = rk2.SelectSingleNode("VerzProt").InnerText
            'OrtTyp
            ComboboxSetzen(rk2.SelectSingleNode("OrtTyp").InnerText, cbxOrtTyp)
            'OrtNummer
            txtOrtNummer.Text = rk2.SelectSingleNode("OrtNummer").InnerText
            'OrtOrgID
            txtOrtOrgID.Text = rk2.SelectSingleNode("OrtOrgID").InnerText
            'TermTyp
            ComboboxSetzen(rk2.SelectSingleNode("TermTyp").InnerText, cbxTermTyp)
            'TermNr
            txtTermNr.Text = rk2.SelectSingleNode("TermNr").InnerText
            'TermOrgID
            txtTermOrgId.Text = rk2.SelectSingleNode("TermOrgID").InnerText
            'TransOrgID
            txtTransOrgId.Text = rk2.SelectSingleNode("TransOrgID").InnerText
            'TransRolle
            ComboboxSetzen(rk2.SelectSingleNode("TransRolle").InnerText, cbxTransRolle)
            'TransLfdNr
            txtTransLfdNr.Text = rk2.SelectSingleNode("TransLfdNr").InnerText
            'Kontrollnachweis
            If rk2.SelectSingleNode("Kontrollnachweis").InnerText = "True" Then
                ' The comparison is case-sensitive: a stored value of true or 1 leaves the box
                ' unchecked.
                chkKontrollnachweis.Checked = True
            Else
                chkKontrollnachweis.Checked = False
            End If


        Catch ex As Exception
            ' Unlike a failure during Load, a failure here only reports the problem and keeps the
            ' form open.
            MsgBox(ex.Message & vbCrLf & "Einstellungen nicht vollständig geladen", MsgBoxStyle.Critical, "Settings")
        End Try
    End Sub

    ''' <summary>
    ''' Selects a value only when some item's ToString matches it exactly. For example, an element
    ''' holding a value not in the list leaves the combo box showing whatever it showed before.
    ''' </summary>
    Private Sub ComboboxSetzen(Text As String, cbx As ComboBox)
        For idx As Integer = 0 To cbx.Items.Count - 1
            If cbx.Items(idx).ToString = Text Then
                cbx.Text = Text
                Exit For
            End If
        Next
    End Sub
    '----------------------------------------------
    '    Rückkehr zur aufrufenden Maske
    '----------------------------------------------
    Private Sub btnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click
        'Erfassungsmaske schließen
        Me.Close()
    End Sub

    '----------------------------------------------
    '    Änderungen verwerfen
    '----------------------------------------------
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        'Gespeicherte Daten in die Felder übertragen
        Xml2Maske()

    End Sub

    '----------------------------------------------
    '    Daten speichern
    '----------------------------------------------
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Nothing reaches the file unless all three steps succeed in order: Plausi, then
        ' Maske2Xml, then Save. A validation failure returns before xmlDoc is touched.
        Try
            'Validation
            If Plausi() = False Then
                MsgBox("Fehler in den rot markierten Feldern", MsgBoxStyle.Critical, "Prüfung")
                Exit Sub
            End If
            ' An empty message means every element was written into xmlDoc. Otherwise the file is
            ' not saved, but elements written before the failing one keep their new values in
            ' memory.
            Dim ErrMsg = Maske2Xml()
            If ErrMsg.Length() = 0 Then
                'Dokument speichern
                xmlDoc.Save(xmlDatei)
                'Meldung ausgeben
                MsgBox("Daten gespeichert", MsgBoxStyle.Information, "Settings")
            Else
                MsgBox(ErrMsg, MsgBoxStyle.Critical, "Maske2Xml")
            End If

        Catch ex As Exception
            'Fehlertext ausgeben
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Exception")
        End Try

    End Sub
    '----------------------------------------------------
    ' Plausibilität der einzelnen Felder prüfen
    '----------------------------------------------------
    Private Function Plausi() As Boolean
        ' Every check runs even after an earlier one fails, so all bad fields are marked in one
        ' pass. Each check first clears the field's old marking, so a field fixed since the last
        ' attempt turns white again. The result builds up in the function name and starts as True.
        Plausi = True
        'Verzeichnis Zertifikate
        ControlError(txtVerzZert, "")
        If txtVerzZert.Text.Length = 0 Then
            Plausi = False
            ControlError(txtVerzZert, "Sie müssen ein Verzeichnis auswählen")
        End If
        'Verzeichnis Protokolle
        ControlError(txtVerzProt, "")
        If txtVerzProt.Text.Length = 0 Then
            Plausi = False
            ControlError(txtVerzProt, "Sie müssen ein Verzeichnis auswählen")
        End If
        'OrtTyp
        ControlError(cbxOrtTyp, "")
        If Not EintragInCombobox(cbxOrtTyp) Then
            Plausi = False
            ControlError(cbxOrtTyp, "Wählen Sie einen gültigen Eintrag aus")
        End If
        'OrtNummer
        ControlError(txtOrtNummer, "")
        ' Both operands of Or are evaluated. An empty or non-numeric text fails the check.
        If txtOrtNummer.Text.Length = 0 Or Not IsNumeric(txtOrtNummer.Text) Then
            Plausi = False
            ControlError(txtOrtNummer, "Es können nur Zahlen eingegeben wereden")
        End If
        'OrtOrgID
        ControlError(txtOrtOrgID, "")
        ' The OrgID rule requires non-empty numeric text that is not "0" and, through late-bound
        ' conversion of the text, at most 65535. For example, 70000 fails, 0 fails and 12 passes.
        ' OrElse stops before the numeric comparison when the text is not numeric.
        If txtOrtOrgID.Text.Length = 0 OrElse Not IsNumeric(txtOrtOrgID.Text) _
           OrElse txtOrtOrgID.Text = "0" OrElse txtOrtOrgID.Text > 65535 Then
            Plausi = False
            ControlError(txtOrtOrgID, "Sie müssen eine gültige KA-OrgId angeben")
        End If
        'TermTyp
        ControlError(cbxTermTyp, "")
        If Not EintragInCombobox(cbxTermTyp) Then
            Plausi = False
            ControlError(cbxTermTyp, "Sie müssen einen KA-TerminalTyp auswählen")
        End If
        'TermNr
        ControlError(txtTermNr, "")
        If txtTermNr.Text.Length = 0 Or Not IsNumeric(txtTermNr.Text) Then
            Plausi = False
            ControlError(txtTermNr, "Es können nur Zahlen eingegeben werden")
        End If
        'TermOrgID
        ControlError(txtTermOrgId, "")
        If txtTermOrgId.Text.Length = 0 OrElse Not IsNumeric(txtTermOrgId.Text) _
            OrElse txtTermOrgId.Text = "0" OrElse txtTermOrgId.Text > 65535 Then
            Plausi = False
            ControlError(txtTermOrgId, "Sie müssen eine gültige KA-OrgId angeben")
        End If
        'TransOrgID
        ControlError(txtTransOrgId, "")
        If txtTransOrgId.Text.Length = 0 OrElse Not IsNumeric(txtTransOrgId.Text) _
            OrElse txtTransOrgId.Text = "0" OrElse txtTransOrgId.Text > 65535 Then
            Plausi = False
            ControlError(txtTransOrgId, "Sie müssen eine gültige KA-OrgId angeben")
        End If
        'TransRolle
        ControlError(cbxTransRolle, "")
        If Not EintragInCombobox(cbxTransRolle) Then
            Plausi = False
            ControlError(cbxTransRolle, "Sie müssen einen KA-RollenTyp auswählen")
        End If
        'TransLfdNr
        ControlError(txtTransLfdNr, "")
        If txtTransLfdNr.Text.Length = 0 Or Not IsNumeric(txtTransLfdNr.Text) Then
            Plausi = False
            ControlError(txtTransLfdNr, "Es können nur Zahlen eingegeben werden")
        End If
        Return Plausi

    End Function
    '----------------------------------------------
    '    Prüfung auf Eintrag in der Combobox
    '----------------------------------------------
    Private Function EintragInCombobox(cbx As ComboBox)
        ' Returns True only when the typed or selected text equals one item's ToString exactly,
        ' case included, so free text typed into the combo box fails validation.
        Dim EintragVorhanden = False
        For idx As Integer = 0 To cbx.Items.Count - 1
            If cbx.Items(idx).ToString = cbx.Text Then
                EintragVorhanden = True
                Exit For
            End If
        Next
        Return EintragVorhanden
    End Function
    '----------------------------------------------
    '    Markierung von Felder mit fehlerhafter 
    '    Eingabe und Ausgabe des Fehlertextes
    '----------------------------------------------
    Private Sub ControlError(contr As Control, Text As String)
        ' An empty text clears both the ErrorProvider message and the red background. Any other
        ' text sets both.
        If Text.Length = 0 Then
            'Fehlermeldungen entfernen
            ErrorProvider.SetError(contr, "")
            'Textboxfarbe normal
            contr.BackColor = Color.White
        Else
            'Anzeige des Fehlertextes
            ErrorProvider.SetError(contr, Text)
            'Anzeige des Fehlercursors
            contr.BackColor = Color.Red
            ' Plausi calls this in field order, so after several failures the focus ends on the
            ' last failing field.
            contr.Focus()
        End If
    End Sub

    '----------------------------------------------
    '    Maske in die Xml-Datei übertragen
    '----------------------------------------------
    Private Function Maske2Xml() As String
        'Wurzelknoten
        Dim Node = "/SETTINGS"
        ' Writes each control's text into the matching element under the root. A missing element
        ' gives Nothing, and the exception lands in the Catch below.
        Try
            'Wurzelknoten ermitteln
            Dim rk2 As XmlNode
            rk2 = xmlDoc.SelectSingleNode(Node)
            'VerzZert
            rk2.SelectSingleNode("VerzZert").InnerText = txtVerzZert.Text
            'VerzProt
            rk2.SelectSingleNode("VerzProt").InnerText = txtVerzProt.Text
            'OrtTyp
            rk2.SelectSingleNode("OrtTyp").InnerText = cbxOrtTyp.Text
            'OrtNummer
            rk2.SelectSingleNode("OrtNummer").InnerText = txtOrtNummer.Text
            'OrtOrgID
            rk2.SelectSingleNode("OrtOrgID").InnerText = txtOrtOrgID.Text
            'TermTyp
            rk2.SelectSingleNode("TermTyp").InnerText = cbxTermTyp.Text
            'TermNr
            rk2.SelectSingleNode("TermNr").InnerText = txtTermNr.Text
            'TermOrgID
            rk2.SelectSingleNode("TermOrgID").InnerText = txtTermOrgId.Text
            'TransOrgID
            rk2.SelectSingleNode("TransOrgID").InnerText = txtTransOrgId.Text
            'TransRolle
            rk2.SelectSingleNode("TransRolle").InnerText = cbxTransRolle.Text
            'TransLfdNr
            rk2.SelectSingleNode("TransLfdNr").InnerText = txtTransLfdNr.Text
            'Kontrollnachweis
            If chkKontrollnachweis.Checked Then
                rk2.SelectSingleNode("Kontrollnachweis").InnerText = "True"
            Else
                rk2.SelectSingleNode("Kontrollnachweis").InnerText = "False"
            End If
            ' The caller treats the empty string as success and any other value as the message to
            ' show, which is why exceptions are returned instead of thrown.
            Maske2Xml = ""
        Catch ex As Exception
            Maske2Xml = ex.Message
        End Try
    End Function


    Private Sub btnVerzZert_Click(sender As Object, e As EventArgs) Handles btnVerzZert.Click
        If FolderBrowserDialog.ShowDialog() = DialogResult.OK Then
            ' The trailing backslash keeps the chosen folder in the same form as the default paths
            ' created at load.
            txtVerzZert.Text = FolderBrowserDialog.SelectedPath & "\"
        End If
    End Sub

    Private Sub btnVerzProt_Click(sender As Object, e As EventArgs) Handles btnVerzProt.Click
        If FolderBrowserDialog.ShowDialog() = DialogResult.OK Then
            txtVerzProt.Text = FolderBrowserDialog.SelectedPath & "\"
        End If
    End Sub
End Class
