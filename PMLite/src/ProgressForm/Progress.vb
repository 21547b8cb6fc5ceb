Imports System.Threading
Imports System.Windows.Forms

Namespace ProgressForm
    ''' <summary>
    ''' A small window that shows Message and a moving bar while a job runs. The caller starts
    ''' Progress on a thread of its own and calls Quit when the job ends; Quit may come before the
    ''' window is up, and then the window closes as soon as it is shown. Quit returns once that thread
    ''' has ended: two windows drawing at once crash Mono's Windows Forms (fontconfig is not thread-safe).
    ''' </summary>
    Public Class Progress
        Private _form As Form
        Private _quit As Boolean
        Private _thread As Thread

        Public Property Message As String

        ''' <summary>Shows the window and runs its message loop until Quit closes it.</summary>
        Public Sub Progress()
            SyncLock Me
                If _quit Then Return
                _thread = Thread.CurrentThread
            End SyncLock
            Try
                Dim f As New Form With {.Text = "PM Lite", .FormBorderStyle = FormBorderStyle.FixedDialog, .ControlBox = False,
                                        .StartPosition = FormStartPosition.CenterScreen, .Width = 360, .Height = 110, .TopMost = True, .ShowInTaskbar = False}
                f.Controls.Add(New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Dock = DockStyle.Bottom})
                f.Controls.Add(New Label With {.Text = Message, .Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleCenter})
                AddHandler f.Shown, Sub() If _quit Then f.Close()
                SyncLock Me
                    If _quit Then Return
                    _form = f
                End SyncLock
                Application.Run(f)
            Catch ex As Exception
                ' No window can be shown (no display): the job runs on without one.
            End Try
        End Sub

        ''' <summary>Closes the window from any other thread and waits for its thread to end.</summary>
        Public Sub Quit()
            Dim t As Thread
            SyncLock Me
                _quit = True
                t = _thread
                If _form IsNot Nothing AndAlso _form.IsHandleCreated Then
                    Try
                        _form.BeginInvoke(New MethodInvoker(AddressOf _form.Close))
                    Catch ex As InvalidOperationException
                        ' The window closed already.
                    End Try
                End If
            End SyncLock
            If t IsNot Nothing Then t.Join()
        End Sub
    End Class
End Namespace
