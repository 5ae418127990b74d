''' <summary>
''' Takes a barcode typed or pasted as hex digits. Spaces and line breaks may stay in the text;
''' frmMain removes them.
''' </summary>
Public Class frmHexEingabe

    ''' <summary>
    ''' The text taken over with "Übernehmen". It is empty when the dialog was closed without
    ''' taking anything over.
    ''' </summary>
    Public BarcodeDaten As String = ""

    Private Sub btnUebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUebernehmen.Click
        BarcodeDaten = txtHexDaten.Text
        ' Setting the result closes the dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmHexEingabe_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            BarcodeDaten = ""
        End If
    End Sub
End Class
