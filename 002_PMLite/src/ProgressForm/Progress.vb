Imports System.Windows.Forms

Namespace ProgressForm
    ''' <summary>
    ''' A small window that shows Message and a moving bar while a job runs. The caller starts
    ''' Progress on a thread of its own and calls Quit when the job ends; Quit may come before the
    ''' window is up, and then the window closes as soon as it is shown.
    ''' </summary>
    Public Class Progress
        Private _form As Form
        Private _quit As Boolean

        Public Property Message As String

        ''' <summary>Shows the window and runs its message loop until Quit closes it.</summary>
        Public Sub Progress()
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

        ''' <summary>Closes the window from any thread.</summary>
        Public Sub Quit()
            SyncLock Me
                _quit = True
                If _form IsNot Nothing AndAlso _form.IsHandleCreated Then
                    Try
                        _form.BeginInvoke(New MethodInvoker(AddressOf _form.Close))
                    Catch ex As InvalidOperationException
                        ' The window closed already.
                    End Try
                End If
            End SyncLock
        End Sub
    End Class
End Namespace
