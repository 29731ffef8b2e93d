' Stands in for the Windows Script Host object "WScript.Shell" (made by CreateObject): only its
' Popup, a message box that closes by itself after the given seconds.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace Global.WScript

    <ProgId("WScript.Shell")>
    Public Class Shell

        ''' <summary>
        ''' Shows Text under Title with an OK button. With SecondsToWait above 0 it closes by itself
        ''' after that time. Returns 1 when OK was pressed, -1 when it closed by itself.
        ''' </summary>
        Public Function Popup(Text As Object, Optional SecondsToWait As Object = 0, Optional Title As Object = "Windows Script Host", Optional Type As Object = 0) As Integer
            Using box As New Form(), message As New Label(), ok As New Button(), clock As New Timer()
                box.Text = CStr(Title)
                box.FormBorderStyle = FormBorderStyle.FixedDialog
                box.StartPosition = FormStartPosition.CenterScreen
                box.MinimizeBox = False
                box.MaximizeBox = False
                box.ShowInTaskbar = False
                box.TopMost = True
                box.AutoSize = True
                box.AutoSizeMode = AutoSizeMode.GrowAndShrink
                box.Padding = New Padding(12)
                message.Text = CStr(Text)
                message.AutoSize = True
                message.MaximumSize = New Size(480, 0)
                message.Location = New Point(12, 12)
                ok.Text = "Aceptar"
                ok.DialogResult = DialogResult.OK
                ok.Location = New Point(12, message.PreferredHeight + 24)
                box.Controls.Add(message)
                box.Controls.Add(ok)
                box.AcceptButton = ok
                Dim timedOut = False
                Dim seconds = CInt(SecondsToWait)
                If seconds > 0 Then
                    clock.Interval = seconds * 1000
                    AddHandler clock.Tick, Sub()
                                               clock.Stop()
                                               timedOut = True
                                               box.Close()
                                           End Sub
                    clock.Start()
                End If
                box.ShowDialog()
                Return If(timedOut, -1, 1)
            End Using
        End Function

    End Class

End Namespace
