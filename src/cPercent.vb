' Pairs a decimal percentage with a Label and keeps a copy of that label's text.
Option Explicit On
Public Class cPercent
    Private _Percent        As Decimal  = 0
    Private _Text           As String   = ""
    Private _Label          As Label

    Public Property Percent As Decimal
        Get
            Return _Percent
        End Get
        Set(value As Decimal)
            _Percent = value
        End Set
    End Property
    Public Property Text As String
        Get
            Return _Text
        End Get
        Set(value As String)
            _Text = value
        End Set
    End Property

    Public Property Label As Label
        Get
            Return _Label
        End Get
        Set(value As Label)
            _Label = value
            ' Text is copied only here, so later edits to the label don't show in Text unless
            ' Label is reassigned; value must not be Nothing.
            Text = value.Text
        End Set
    End Property

    Public Sub New(pvalue As Decimal, lvalue As Label)
        Percent = pvalue
        ' Going through the property rather than the field also fills Text.
        Label = lvalue
    End Sub
End Class
