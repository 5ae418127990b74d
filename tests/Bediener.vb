Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the user: runs a test on a UI thread of its own and answers each dialog that opens, in
''' the order the test expects them. Every message box is read and closed.
''' </summary>
Public Class Bediener
    Implements IDisposable

    ''' <summary>"Caption: text" of each message box, in the order they opened.</summary>
    Public ReadOnly Meldungen As New List(Of String)

    Private ReadOnly Schritte As New Queue(Of Tuple(Of String, Action(Of Form)))
    ''' <summary>Every window seen, disposed at the end on this thread rather than by the finalizer.</summary>
    Private ReadOnly Gesehen As New HashSet(Of Form)
    Private Fehler As ExceptionDispatchInfo
    Private WithEvents Takt As New Windows.Forms.Timer With {.Interval = 50}

    Private Sub New()
        Takt.Start()
    End Sub

    ''' <summary>Runs Body on a new STA thread and throws what failed there.</summary>
    Public Shared Sub Ablauf(Body As Action(Of Bediener))
        Dim fehlerAblauf As ExceptionDispatchInfo = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    Using b As New Bediener
                                        Body(b)
                                        If b.Fehler IsNot Nothing Then b.Fehler.Throw()
                                        Assert.True(b.Schritte.Count = 0, "Dialog nicht erschienen: " & String.Join(", ", b.Schritte.Select(Function(s) s.Item1)))
                                    End Using
                                Catch ex As Exception
                                    fehlerAblauf = ExceptionDispatchInfo.Capture(ex)
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("Die Oberfläche antwortet nicht")
        If fehlerAblauf IsNot Nothing Then fehlerAblauf.Throw()
    End Sub

    ''' <summary>When a window titled Titel is shown, Aktion runs once on it.</summary>
    Public Sub Bei(Titel As String, Aktion As Action(Of Form))
        Schritte.Enqueue(Tuple.Create(Titel, Aktion))
    End Sub

    Private Sub Takt_Tick(sender As Object, e As EventArgs) Handles Takt.Tick
        Dim offen = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        Gesehen.UnionWith(offen)
        For Each f In offen
            If f.GetType().Name = "MessageBoxForm" Then
                Meldungen.Add(f.Text & ": " & f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                f.Close()
                Return
            End If
        Next
        If Schritte.Count = 0 Then Return
        For Each f In offen
            If f.Text = Schritte.Peek().Item1 Then
                Dim aktion = Schritte.Dequeue().Item2
                f.BeginInvoke(New MethodInvoker(Sub() Ausfuehren(aktion, f)))
                Return
            End If
        Next
    End Sub

    Private Sub Ausfuehren(Aktion As Action(Of Form), f As Form)
        Try
            Aktion(f)
        Catch ex As Exception
            ' A failed step closes every window, so that the test ends and reports it.
            If Fehler Is Nothing Then Fehler = ExceptionDispatchInfo.Capture(ex)
            For Each offen In Application.OpenForms.Cast(Of Form)().ToList()
                offen.Close()
            Next
        End Try
    End Sub

    ''' <summary>The control of that name anywhere on the form.</summary>
    Public Shared Function Feld(Of T As Control)(f As Form, Name As String) As T
        Return CType(f.Controls.Find(Name, True).Single(), T)
    End Function

    ''' <summary>The text of the text box of that name anywhere on the form.</summary>
    Public Shared Function Text(f As Form, Name As String) As String
        Return Feld(Of TextBox)(f, Name).Text
    End Function

    ''' <summary>The menu item of that name in the form's menu bar or its drop-downs.</summary>
    Public Shared Function Menue(f As Form, Name As String) As ToolStripMenuItem
        Dim leiste = Feld(Of MenuStrip)(f, "MenuStrip1").Items.Cast(Of ToolStripMenuItem)().ToList()
        Return leiste.Concat(leiste.SelectMany(Function(m) m.DropDownItems.Cast(Of ToolStripMenuItem)())).Single(Function(m) m.Name = Name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Takt.Stop()
        Gesehen.UnionWith(Application.OpenForms.Cast(Of Form)())
        For Each f In Gesehen
            f.Dispose()
        Next
    End Sub
End Class
