''' <summary>
''' Help dialog: callers set Title and Content before showing it, Load copies them into the label
''' and text box, and OK closes with DialogResult.OK.
''' </summary>
Public Class DlgHelp

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Getters are private: callers can only set these values.
    ''' </summary>
    Public Property Title() As String
        Private Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property
    Public Property Content() As String
        Private Get
            Return _Content
        End Get
        Set(ByVal value As String)
            _Content = value
        End Set
    End Property
    Private _Title As String
    Private _Content As String

    Private Sub DlgHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitle.Text = Title
        Me.txtContent.Text = Content
    End Sub
End Class
