' Shows tips read from a text resource embedded in the assembly, one tip per line, in a label.
' Prev and Next step through them and wrap around at both ends. The starting tip comes from the
' TipIndex setting, and closing the form stores the following index there. The TipsTricks checkbox
' is mirrored to its own setting, and errors go to ErrorRoutine.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Reflection

Public Class DlgTips
    ''' <summary>
    ''' Grown one element per resource line in FileToArray; it stays Nothing if the resource is not
    ''' found.
    ''' </summary>
    Private tArray() As String
    Private tIndex As Integer = 0

    Private _MainFrm As frmMain

    Public Sub New(ByVal frm As frmMain)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        lblTips.Text = ""
        _MainFrm = frm

    End Sub


    Public Sub ShowTips()
        Try
            Show()
            ' Setting Checked here can raise CheckStateChanged, which writes the same value back
            ' to TipsTricks.
            chkShowTips.Checked = CBool(My.Settings.Item("TipsTricks"))
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


    Private Sub SetNextIndex()
        ' The stored value must lie between 0 and the array's upper bound, or indexing in Load
        ' fails.
        tIndex = CInt(My.Settings.Item("TipIndex"))
    End Sub

    Private Function GetNextIndex() As Integer
        Try
            ' With 5 tips the upper bound is 4, so Next from index 4 wraps to 0.
            If tIndex < tArray.GetUpperBound(0) Then
                tIndex = tIndex + 1
            Else
                tIndex = 0
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Finally runs even after an error, so the caller gets the unchanged tIndex.
            GetNextIndex = tIndex
        End Try

    End Function

    Private Function GetPrevIndex() As Integer
        Try
            If tIndex > 0 Then
                tIndex = tIndex - 1
            Else
                ' Previous from index 0 wraps to the last tip.
                tIndex = tArray.GetUpperBound(0)
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        Finally
            GetPrevIndex = tIndex
        End Try

    End Function

    Private Sub DlgTips_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' FileToArray must run first because it fills tArray and also loads tIndex from
            ' settings.
            FileToArray()
            lblTips.Text = tArray(tIndex)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


    Private Sub btnPrevTip_Click(sender As Object, e As EventArgs) Handles btnPrevTip.Click
        Try
            lblTips.Text = tArray(GetPrevIndex())
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    Private Sub btnNextTip_Click(sender As Object, e As EventArgs) Handles btnNextTip.Click
        Try
            lblTips.Text = tArray(GetNextIndex())
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    Private Sub btnCloseTip_Click(sender As Object, e As EventArgs) Handles btnCloseTip.Click
        Try
            ' Close, unlike Hide and Dispose, raises FormClosing, which stores the tip index.
            Close()
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    Private Sub DlgTips_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Storing the next index makes the following session open on the tip after the last one
        ' shown: with 5 tips, closing on index 4 stores 0.
        My.Settings.Item("TipIndex") = GetNextIndex()
    End Sub

    Private Sub chkShowTips_CheckStateChanged(sender As Object, e As EventArgs) Handles chkShowTips.CheckStateChanged
        Try
            My.Settings.Item("TipsTricks") = CType(sender, CheckBox).Checked
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub


    Public Sub FileToArray()
        Try
            Dim index As Integer = 0
            Dim thisAssembly = GetType(DlgTips).Assembly
            Dim strAppName As String = thisAssembly.GetName().Name.ToString()
            ' The resource name is the program assembly's name followed by ".TipOfTheDay.txt".
            Dim stream = thisAssembly.GetManifestResourceStream(strAppName & ".TipOfTheDay.txt")
            If (stream IsNot Nothing) Then
                Using sr As New StreamReader(stream)
                    Dim line As String = sr.ReadLine
                    While (line IsNot Nothing)
                        ' ReDim Preserve keeps earlier lines while growing the array, so 3 lines
                        ' give an upper bound of 2.
                        ReDim Preserve tArray(index)
                        tArray(index) = line
                        line = sr.ReadLine
                        index += 1
                    End While
                    sr.Close()
                End Using
                ' This runs only when the resource exists; otherwise tIndex keeps its current
                ' value.
                SetNextIndex()
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub


End Class
