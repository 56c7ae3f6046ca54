Imports System.Windows.Forms

Public Class cTopMostMessageBox

    ' Displays a message box that is always on top of other windows.

    Public Shared Function Show(ByVal title As String, ByVal message As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icons As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
        ' Create a host form that is a TopMost window which will be the
        ' parent of the MessageBox
        Dim f As Form
        Dim result As DialogResult
        Dim r As Rectangle
        ' A new host form is made per call and disposed before returning, so nothing is left
        ' between calls.
        f = New Form
        ' Make this form 1x1 pixels at a location beyond the virtual screen
        f.StartPosition = FormStartPosition.Manual
        r = SystemInformation.VirtualScreen
        ' 1x1 pixels, because the host must be shown to take focus yet should not be seen.
        f.Size = New Size(1, 1)
        f.Location = New Point(r.Right + 10, r.Bottom + 10)
        f.Show()            'Need to show so we can focus on it, then bring to front.
        f.Focus()           'form needs to have focus
        f.BringToFront()    'bring form to front because we are working with a TopMost message box
        f.TopMost = True    'Set form to TopMost so when message appears it will be visible
        ' With f as owner, the box is modal to the top-most host, which keeps it above other
        ' windows.
        result = MessageBox.Show(f, message, title, buttons, icons)
        f.Dispose()         'MessageBox is closed, we can now remove the form
        Return result       'Return result of MessageBox
    End Function

End Class
