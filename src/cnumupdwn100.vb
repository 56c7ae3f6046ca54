' A NumericUpDown that steps by whole units from 0 to 9999999 and pulls each changed value back to
' a whole number. It handles its own events through mNumUpDwn. ValueChanged reads the earlier
' number from Text, snaps the new Value and writes it back. skipmsg lets the event raised by that
' write, or by SetValue, pass through unchanged.
Option Explicit On
Option Infer Off
Option Strict On


Public Class cnumupdwn100
    Inherits NumericUpDown

    Private Event ValueChanged(sender As Object, e As EventArgs)
    Private Event MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    Private Event GotFocus(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Typed as the base class, so the Handles clauses bind to the inherited events rather than the
    ''' private ones declared above.
    ''' </summary>
    Private WithEvents mNumUpDwn As NumericUpDown

    Private skipmsg As Boolean = False  'added to give NumericUpDown1.SetText method to work w/o changing value of control


    Public Sub New()

        mNumUpDwn = Me
        mNumUpDwn.Increment = 1D
        mNumUpDwn.Maximum = 9999999D
        mNumUpDwn.Minimum = 0D
        mNumUpDwn.DecimalPlaces = 2

    End Sub

    Public Sub mNumUpDwn_GotFocus(sender As Object, e As System.EventArgs) Handles mNumUpDwn.GotFocus
        Dim numctl As NumericUpDown = CType(sender, NumericUpDown)
        numctl.Select(0, Me.ToString.Length)
    End Sub
    Private Sub mNumUpDwn_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mNumUpDwn.MouseUp

    End Sub

    Public WriteOnly Property SetValue As Decimal
        Set(value As Decimal)
            ' The next ValueChanged pass exits at once, so a value set here is not snapped. Value
            ' is set itself, since Mono does not carry Text into Value.
            skipmsg = True
            mNumUpDwn.Value = value
        End Set
    End Property

    Private Sub mNumUpDwn_ValueChanged(sender As Object, e As EventArgs) Handles mNumUpDwn.ValueChanged
        Dim valn As Decimal = mNumUpDwn.Value
        Dim valo As Decimal
        Dim IsTrunc As Boolean = False
        Dim valnt As Integer = 0
        Dim valot As Integer = 0
        Dim valnr As Integer = 0

        Try
            If skipmsg = True Then
                skipmsg = False
                Exit Sub
            End If

            Try
                valo = 0
                ' Text is taken as the earlier number. If it will not parse, valo stays 0 and any
                ' positive value counts as a rise.
                valo = CDec(mNumUpDwn.Text)
            Catch
            End Try

            valnt = Convert.ToInt32(Math.Truncate(valn))
            valot = Convert.ToInt32(Math.Truncate(valo))
            IsTrunc = CBool(IIf(valnt <> valot, True, False))
            valnr = Convert.ToInt32((valn - valnt) * 100)
            If valo = valn Then
                Exit Sub
            ElseIf valo < valn Then
                If valnr <> 0 Then
                    valnr = 0
                End If
                ' On a rise the fraction is dropped. For example, 2.40 stepped up to 3.40 gives
                ' valnt 3 and valnr 40, so the value becomes 3.00.
                valn = CDec(valnt + CDec(valnr) / 100)
                ' The flag is set only when this write changes Value, since an equal Value raises
                ' no event and a flag left set would swallow the next real change.
                skipmsg = (valn <> mNumUpDwn.Value)
                mNumUpDwn.Value = valn
            Else
                If valnr <> 0 Then
                    valnr = 0
                    ' On a fall with a fraction, the old whole part is kept, so 3.40 stepped down
                    ' to 2.40 becomes 3.00.
                    valnt = valot

                End If
                valn = CDec(valnt + CDec(valnr) / 100)
                skipmsg = (valn <> mNumUpDwn.Value)
                mNumUpDwn.Value = valn

            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub
End Class
