''' <summary>
''' The leaderboard window for a second monitor. It shows the exported HTML page and places itself
''' on the second screen when one exists, else on the primary screen.
''' </summary>
Public Class frmBrowser
    Private _File As String

    ''' <summary>
    ''' Keeps the path and shows that file in the browser.
    ''' </summary>
    Public Sub setFile(ByVal path As String)
        _File = path
        RefreshScreen()
    End Sub

    ''' <summary>
    ''' True while the window is open; False once it is closed or disposed.
    ''' </summary>
    Public Function getState() As Boolean
        Return Not Me.IsDisposed AndAlso Me.Visible
    End Function

    ''' <summary>
    ''' Shows the kept file again, so the window follows each new export.
    ''' </summary>
    Public Sub RefreshScreen()
        If Not String.IsNullOrEmpty(_File) Then
            wbLeaders.Navigate(New Uri(IO.Path.GetFullPath(_File)))
        End If
    End Sub

    Private Sub frmBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim target As Screen = Screen.PrimaryScreen
        For Each scr As Screen In Screen.AllScreens
            If Not scr.Primary Then
                target = scr
                Exit For
            End If
        Next
        Me.Bounds = target.WorkingArea
    End Sub
End Class
