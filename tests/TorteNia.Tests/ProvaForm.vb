''' <summary>
''' Base of the window tests: pins the culture, closes the windows that a test opened, and
''' plays the user's key presses and right clicks, which Windows Forms raises only from input.
''' </summary>
Public MustInherit Class ProvaForm
    Implements IDisposable

    Protected Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each finestra As Form In Application.OpenForms.Cast(Of Form)().ToList()
            finestra.Dispose()
        Next
    End Sub

    Protected Shared Function Apri(Of T As {Form, New})() As T
        Dim finestra As New T
        finestra.Show()
        Return finestra
    End Function

    Protected Shared Sub Solleva(controllo As Control, metodo As String, e As EventArgs)
        GetType(Control).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controllo, {e})
    End Sub

    ''' <summary>A key press in the box, then its new text, as when the user types.</summary>
    Protected Shared Sub Scrivi(casella As TextBox, testo As String)
        Solleva(casella, "OnKeyPress", New KeyPressEventArgs(If(testo = "", ControlChars.Back, testo(0))))
        casella.Text = testo
    End Sub

    Protected Shared Sub ClicDestro(controllo As Control)
        Solleva(controllo, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' Runs the action and returns the title of the message box that it opens, closing it from a
    ''' timer since the box is modal; Nothing when no box opens.
    ''' </summary>
    Protected Shared Function TitoloMessaggio(azione As Action) As String
        Dim titolo As String = Nothing
        Dim orologio As New Timer With {.Interval = 300}
        AddHandler orologio.Tick, Sub()
                                      orologio.Stop()
                                      Dim box As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      titolo = box.Text
                                      box.Close()
                                  End Sub
        orologio.Start()
        azione()
        orologio.Stop()
        Return titolo
    End Function
End Class
