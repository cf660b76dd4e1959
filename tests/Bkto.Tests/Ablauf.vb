Imports System.Reflection

''' <summary>
''' Runs the program's windows in a test: each step waits until its window is the newest open one,
''' then acts on it from the window's message loop. Every message box text is recorded; a step that
''' waits longer than 20 seconds closes the windows one by one, so that no test hangs, and fails it.
''' </summary>
Public Class Ablauf
    Public Class Schritt
        Public Passt As Func(Of Form, Boolean)
        Public Tue As Action(Of Form)
    End Class

    Private ReadOnly offen As New Queue(Of Schritt)
    Private ReadOnly gesehen As New HashSet(Of Form)
    Private WithEvents Uhr As New Timer With {.Interval = 50}
    Private ReadOnly zeit As Stopwatch = Stopwatch.StartNew()
    Private ReadOnly meldungen As New List(Of String)
    Private fehler As String
    Private oben As Form

    ''' <summary>Runs start (which shows the first window modally) with the steps; returns the message box texts.</summary>
    Public Shared Function Starte(start As Action, ParamArray schritte() As Schritt) As List(Of String)
        Dim a As New Ablauf
        For Each s In schritte
            a.offen.Enqueue(s)
        Next
        a.Uhr.Start()
        Try
            start()
        Finally
            a.Uhr.Stop()
        End Try
        Assert.True(a.fehler Is Nothing, a.fehler)
        Assert.True(a.offen.Count = 0, a.offen.Count & " Schritte nicht erreicht; Meldungen: " & String.Join(" | ", a.meldungen))
        Return a.meldungen
    End Function

    ''' <summary>Starts the program on the table file, as its start command does.</summary>
    Public Shared Function Programm(tabelle As String, ParamArray schritte() As Schritt) As List(Of String)
        Return Starte(Sub() Start.Main({tabelle}), schritte)
    End Function

    Private Sub Uhr_Tick(sender As Object, e As EventArgs) Handles Uhr.Tick
        Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x.IsHandleCreated)
        ' A window acts only after two ticks on top, so that a closed modal window has returned first.
        If f Is Nothing OrElse f IsNot oben Then
            oben = f
            Return
        End If
        If IstMeldung(f) AndAlso gesehen.Add(f) Then meldungen.Add(MeldungText(f))
        If fehler IsNot Nothing Then
            f.Close()
        ElseIf offen.Count > 0 AndAlso offen.Peek().Passt(f) Then
            Dim s = offen.Dequeue()
            zeit.Restart()
            f.BeginInvoke(New MethodInvoker(
                Sub()
                    Try
                        s.Tue(f)
                    Catch ex As Exception
                        fehler = ex.ToString()
                    End Try
                End Sub))
        ElseIf zeit.Elapsed.TotalSeconds > 20 Then
            fehler = "Zeit abgelaufen bei " & f.GetType().Name & " " & f.Text & "; Meldungen: " & String.Join(" | ", meldungen)
        End If
    End Sub

    Public Shared Function IstMeldung(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Public Shared Function MeldungText(f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>A step on the newest window when it is a T.</summary>
    Public Shared Function Bei(Of T As Form)(tue As Action(Of T)) As Schritt
        Return New Schritt With {.Passt = Function(f) TypeOf f Is T, .Tue = Sub(f) tue(DirectCast(f, T))}
    End Function

    ''' <summary>Answers the message box whose text holds teil with the button labelled knopf (Yes, No, OK).</summary>
    Public Shared Function Antwort(teil As String, knopf As String) As Schritt
        Return New Schritt With {.Passt = Function(f) IstMeldung(f) AndAlso MeldungText(f).Contains(teil),
                                 .Tue = Sub(f) Finde(Of Button)(f, Function(b) b.Text.Replace("&", "") = knopf).PerformClick()}
    End Function

    ''' <summary>Chooses the file in the open-file dialog.</summary>
    Public Shared Function Datei(pfad As String) As Schritt
        Return New Schritt With {.Passt = Function(f) f.GetType().Name = "DialogForm",
                                 .Tue = Sub(f)
                                            Finde(Of ComboBox)(f, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = pfad
                                            Finde(Of Button)(f, Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                        End Sub}
    End Function

    ''' <summary>Answers the print dialog with its button knopf (OK, Cancel).</summary>
    Public Shared Function Drucker(knopf As String) As Schritt
        Return New Schritt With {.Passt = Function(f) f.GetType().Name = "DialogForm",
                                 .Tue = Sub(f) Finde(Of Button)(f, Function(b) b.Text.Replace("&", "") = knopf).PerformClick()}
    End Function

    ''' <summary>Closes the newest window, whatever it is.</summary>
    Public Shared Function Schliesse(Of T As Form)() As Schritt
        Return Bei(Of T)(Sub(f) f.Close())
    End Function

    ''' <summary>Raises the control's protected On... method as the user's input does.</summary>
    Public Shared Sub Ereignis(c As Control, name As String, e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>A key press on the focused control c, as the message loop hands the keyboard's WM_KEYDOWN to it.</summary>
    Public Shared Sub Taste(c As Control, taste As Keys)
        Dim m = Message.Create(c.Handle, &H100, New IntPtr(taste), IntPtr.Zero)
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {m})
    End Sub

    ''' <summary>A mouse click on the control as the user makes it (a check box changes its state first).</summary>
    Public Shared Sub Klicke(c As Control, Optional x As Integer = 1, Optional y As Integer = 1)
        Dim m As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        Ereignis(c, "OnMouseDown", m)
        Ereignis(c, "OnClick", EventArgs.Empty)
        Ereignis(c, "OnMouseClick", m)
        Ereignis(c, "OnMouseUp", m)
    End Sub

    Public Shared Function Finde(Of T As Control)(wurzel As Control, passt As Func(Of T, Boolean)) As T
        For Each c As Control In wurzel.Controls
            If TypeOf c Is T AndAlso passt(DirectCast(c, T)) Then Return DirectCast(c, T)
            Dim innen = Finde(c, passt)
            If innen IsNot Nothing Then Return innen
        Next
        Return Nothing
    End Function
End Class
