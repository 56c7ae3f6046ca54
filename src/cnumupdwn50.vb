' A NumericUpDown stepping by 0.25 from 0 to 9999 with two decimals that forces changed values
' onto quarter steps. On ValueChanged it takes Text as the earlier number, splits the new Value
' into whole part and hundredths, and rounds by direction. It then writes the result back behind
' skipmsg, so that write's own event is ignored.
Option Explicit On
Option Infer Off
Option Strict On


Public Class cnumupdwn50
    Inherits NumericUpDown

    Private Event ValueChanged(sender As Object, e As EventArgs)

    Private WithEvents mNumUpDwn As NumericUpDown
    Private skipmsg As Boolean = False

    Public Sub New()

        mNumUpDwn = Me
        mNumUpDwn.Increment = 0.25D
        mNumUpDwn.Maximum = 9999D
        mNumUpDwn.Minimum = 0D
        mNumUpDwn.DecimalPlaces = 2

    End Sub

    Private Sub mNumUpDwn_ValueChanged(sender As Object, e As EventArgs) Handles mNumUpDwn.ValueChanged
        Dim valn As Decimal = mNumUpDwn.Value
        Dim valo As Decimal
        Dim IsTrunc As Boolean
        Dim valnt As Integer = 0
        Dim valot As Integer = 0
        Dim valnr As Integer = 0

        If skipmsg = True Then
            skipmsg = False
            Exit Sub
        End If

        Try
            valo = 0
            ' If Text will not parse, valo remains 0, and any positive Value is treated as a rise.
            valo = CDec(mNumUpDwn.Text)
        Catch
        End Try

        valnt = Convert.ToInt32(Math.Truncate(valn))
        valot = Convert.ToInt32(Math.Truncate(valo))
        IsTrunc = CBool(IIf(valnt <> valot, True, False))
        ' For example, 4.60 yields valnt 4 and valnr 60. Values already on 0, 25, 50 or 75 are
        ' left untouched.
        valnr = Convert.ToInt32((valn - valnt) * 100)
        If valo = valn Then
            Exit Sub
        ElseIf valo < valn Then
            If valnr Mod 25 <> 0 Then
                ' Going up past a whole number clears the fraction, so 3.50 to 4.10 gives 4.00.
                ' Otherwise the hundredths move to 25, 50 or 75 by band, so 4.60 becomes 4.50.
                If IsTrunc = True Then
                    valnr = 0
                Else
                    If valnr < 50 Then
                        valnr = 25
                    ElseIf valnr < 75 Then
                        valnr = 50
                    ElseIf valnr < 100 Then
                        valnr = 75
                    Else
                        valnt += 1
                        valnr = 0
                    End If
                End If
                valn = CDec(valnt + CDec(valnr / 100))
                ' Because valnr was off a quarter, the new value differs from Value, so the event
                ' fires and resets the flag.
                skipmsg = True
                mNumUpDwn.Value = valn
            End If
        Else
            If valnr Mod 25 <> 0 Then
                ' Going down rounds up to the next quarter, so 2.20 becomes 2.25 and 2.90 becomes
                ' 3.00.
                If valnr < 0 Then
                    valnr = 0
                ElseIf valnr < 25 Then
                    valnr = 25
                ElseIf valnr < 50 Then
                    valnr = 50
                ElseIf valnr < 75 Then
                    valnr = 75
                Else
                    valnt += 1
                    valnr = 0
                End If
                valn = CDec(valnt + CDec(valnr / 100))
                skipmsg = True
                mNumUpDwn.Value = valn

            End If
        End If
    End Sub
End Class
