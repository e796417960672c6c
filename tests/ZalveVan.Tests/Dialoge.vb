Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Runs program code that shows modal dialogs on its own UI thread. A timer on that thread works
''' through the steps in order: each waits until the dialog on top is a form of the named type
''' (and, if given, is ready), then acts on it, e.g. fills fields and clicks, as a user would.
''' </summary>
Friend Module Dialoge

    Friend Class Schritt
        Public FormTyp As String
        Public Bereit As Func(Of Form, Boolean)
        Public Aktion As Action(Of Form)
    End Class

    Friend Function Bei(ByVal strFormTyp As String, ByVal aktion As Action(Of Form), Optional ByVal bereit As Func(Of Form, Boolean) = Nothing) As Schritt
        Return New Schritt With {.FormTyp = strFormTyp, .Aktion = aktion, .Bereit = bereit}
    End Function

    ''' <summary>Clicks the named button of the form.</summary>
    Friend Sub Klick(ByVal frm As Form, ByVal strName As String)
        CType(Feld(frm, strName), Button).PerformClick()
    End Sub

    Friend Function Feld(ByVal frm As Form, ByVal strName As String) As Control
        Return frm.Controls.Find(strName, True).Single()
    End Function

    ''' <summary>The text of an open message box (Mono's MessageBoxForm).</summary>
    Friend Function Meldung(ByVal frm As Form) As String
        Return CStr(frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm))
    End Function

    Friend Sub Ausfuehren(ByVal ablauf As Action, ByVal ParamArray schritte() As Schritt)
        Dim fehler As Exception = Nothing
        Dim intErledigt As Integer = 0
        Dim thread As New Thread(
            Sub()
                Dim datStart As Date = Now
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        If Now - datStart > TimeSpan.FromSeconds(60) Then
                            ' Stuck: close every dialog so the code under test returns.
                            timer.Stop()
                            For Each frmOffen As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                                frmOffen.Close()
                            Next
                            Return
                        End If
                        If intErledigt >= schritte.Length Then Return
                        Dim aktSchritt As Schritt = schritte(intErledigt)
                        ' Only the dialog on top (the last one opened) is acted on.
                        Dim frm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                        If frm Is Nothing OrElse frm.GetType().Name <> aktSchritt.FormTyp Then Return
                        If aktSchritt.Bereit IsNot Nothing AndAlso Not aktSchritt.Bereit(frm) Then Return
                        ' Posted, not run in the tick: Mono fires no tick while one runs, and the
                        ' action may open a dialog that the next steps handle.
                        intErledigt += 1
                        frm.BeginInvoke(Sub()
                                            Try
                                                aktSchritt.Aktion(frm)
                                            Catch ex As Exception
                                                fehler = ex
                                            End Try
                                        End Sub)
                    End Sub
                timer.Start()
                Try
                    ablauf()
                Catch ex As Exception
                    fehler = ex
                End Try
                timer.Dispose()
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Assert.True(thread.Join(TimeSpan.FromSeconds(90)), "Der Ablauf ist hängen geblieben.")
        If fehler IsNot Nothing Then Throw New Exception("Fehler im Ablauf", fehler)
        Assert.Equal(schritte.Length, intErledigt)
    End Sub

End Module
