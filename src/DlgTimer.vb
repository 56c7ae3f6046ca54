''' <summary>
''' Holds a CanShow flag that starts True and is kept as the inverse of chkShowDlg: clicking btnYes
''' ticks the box, whose CheckedChanged handler then sets CanShow to False, and unticking it sets
''' CanShow back to True.
''' </summary>
Public Class DlgTimer
    Private CanShowValue As Boolean = True

    Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        chkShowDlg.Checked = True
    End Sub

    Public Property CanShow() As Boolean
        Get
            Return Me.CanShowValue
        End Get
        Set(ByVal value As Boolean)
            Me.CanShowValue = value
        End Set
    End Property

    Private Sub chkShowDlg_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowDlg.CheckedChanged
        Me.CanShow = Not chkShowDlg.Checked
    End Sub

    Private Sub DlgTimer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
