' Stand-in for the application framework's user interface parts (see README.md): the base form,
' the localization settings, and the plain dialogs that the other stand-ins build in code.
Namespace MicroFour.StrataFrame.UI.Windows.Forms
    Public Class StandardForm
        Inherits Form
    End Class
End Namespace

Namespace MicroFour.StrataFrame.Messaging
    Public Enum MessageKeyDataType
        XML
    End Enum
End Namespace

Namespace MicroFour.StrataFrame.UI
    Public Class Localization
        Public Shared Property MessageKeyType As MicroFour.StrataFrame.Messaging.MessageKeyDataType
        Public Shared Property MessageLocaleID As Integer

        ''' <summary>The LCID of the current UI culture.</summary>
        Public Shared Function GetActiveLanguage(ByVal applicationKey As String) As Integer
            Return Globalization.CultureInfo.CurrentUICulture.LCID
        End Function
    End Class

    Friend Module Dialog
        ''' <summary>
        ''' Shows the controls in a modal dialog with OK (and Cancel where canCancel). OK closes it
        ''' only when check returns no message; else the dialog shows the message and stays.
        ''' </summary>
        Function Show(ByVal title As String, ByVal check As Func(Of String), ByVal canCancel As Boolean, ByVal ParamArray controls As Control()) As Boolean
            Using f As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .ControlBox = canCancel, _
                    .MaximizeBox = False, .MinimizeBox = False, .StartPosition = FormStartPosition.CenterScreen, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                Dim panel As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoSize = True}
                Dim message As New Label With {.Name = "Message", .AutoSize = True, .ForeColor = Drawing.Color.Red}
                Dim buttons As New FlowLayoutPanel With {.AutoSize = True}
                Dim ok As New Button With {.Text = "OK"}
                panel.Controls.AddRange(controls)
                panel.Controls.Add(message)
                panel.Controls.Add(buttons)
                buttons.Controls.Add(ok)
                AddHandler ok.Click, Sub()
                                         Try
                                             message.Text = check()
                                         Catch ex As Exception
                                             ' Handed to the unhandled exception handling as the message loop does on Windows;
                                             ' Mono's lets an exception from a click made with a key escape and end the program.
                                             System.Windows.Forms.Application.OnThreadException(ex)
                                             Return
                                         End Try
                                         If message.Text = "" Then f.DialogResult = DialogResult.OK
                                     End Sub
                f.AcceptButton = ok
                If canCancel Then
                    f.CancelButton = New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                    buttons.Controls.Add(CType(f.CancelButton, Button))
                End If
                f.Controls.Add(panel)
                Return f.ShowDialog() = DialogResult.OK
            End Using
        End Function
    End Module
End Namespace
