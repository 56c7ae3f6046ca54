' Runs the preferences page of the main form. It covers theme color swatches, a combo box of named
' colors, color pickers for gradient, progress bar and custom theme colors, the score entry mode,
' user option check boxes, bye points, the data folder and a file association. Most color handlers
' follow one path: set an inherited color variable, show it on a form control, copy it to
' My.Settings, call Controller.UpdateSettings, then refresh the output that depends on it, either
' the HTML export or the progress bar colors. Most methods catch exceptions and pass them to
' ErrorRoutine with their own method name, so a failure is reported and not rethrown.
Imports System
Imports System.ComponentModel
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.IO

Public Class cPreferences
    Inherits cLeaderBase

    Private m_UpdateRegion As Boolean
    ''' <summary>
    ''' Three separate ToolTip instances, one per preference frame, are each configured once in the
    ''' constructor.
    ''' </summary>
    Dim tooltip_Color As New ToolTip
    Dim tooltip_Gradient As New ToolTip
    Dim tooltip_EnterMethod As New ToolTip

    ''' <summary>
    ''' The base constructor receives the form, and every method here reaches the form's controls
    ''' through the inherited _MainFrm. The theme swatches are filled before the tooltips are
    ''' attached.
    ''' </summary>
    Public Sub New(ByVal frm As frmMain)
        MyBase.New(frm)

        Try
            SetupThemes()

            ' Set up the ToolTip text for the Object.
            tooltip_Color.ShowAlways = True
            ' ShowAlways makes the tip appear even when the form is not the active window.
            tooltip_Color.SetToolTip(_MainFrm.frameColorTheme, "Select color for Data Grid Controls")
            tooltip_Color.IsBalloon = False

            tooltip_Gradient.ShowAlways = True
            tooltip_Gradient.SetToolTip(_MainFrm.frameGradient, "Select color for backgroup when Leaderboard is Maximized")
            tooltip_Gradient.IsBalloon = False

            tooltip_EnterMethod.ShowAlways = True
            tooltip_EnterMethod.SetToolTip(_MainFrm.frameEnterScore, "Select the Method for Entering Scores")
            tooltip_EnterMethod.IsBalloon = False

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Starts in name entry mode by checking its radio button, and shows the current data directory
    ''' returned by GetDataDir.
    ''' </summary>
    Public Overrides Sub InitControls()

        _MainFrm.optEnterMethodName.Checked = True

        _MainFrm.lblDataLocation.Text = GetDataDir()

    End Sub

    ''' <summary>
    ''' These swatch back colors are the only source of each built-in theme's colors: the
    ''' Radio*_CheckedChanged handlers read AlternateColor1 and AlternateColor2 back from these
    ''' controls. Changing a theme therefore means changing the colors here.
    ''' </summary>
    Public Sub SetupThemes()

        Try
            _MainFrm.pictureBoxDesert1.BackColor = Beige
            _MainFrm.pictureBoxDesert2.BackColor = BurlyWood
            _MainFrm.pictureBoxOcean1.BackColor = SkyBlue
            _MainFrm.pictureBoxOcean2.BackColor = PaleTurquoise
            _MainFrm.pictureBoxUrban1.BackColor = LightGray
            _MainFrm.pictureBoxUrban2.BackColor = LightSteelBlue
            _MainFrm.pictureBoxCountry1.BackColor = AntiqueWhite
            _MainFrm.pictureBoxCountry2.BackColor = PowderBlue
            _MainFrm.pictureBoxMountain1.BackColor = NavajoWhite
            _MainFrm.pictureBoxMountain2.BackColor = Thistle
            _MainFrm.pictureBoxGraybar1.BackColor = Silver
            _MainFrm.pictureBoxGraybar2.BackColor = Gainsboro

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' _IsNameEntry and _IsTableEntry are kept as opposites: each private setter writes its own
    ''' field and the negation of the other. Only optEnterMethod sets them, so exactly one mode is
    ''' true after any call to it.
    ''' </summary>
    Private _IsNameEntry As Boolean

    Public Property IsNameEntry() As Boolean
        Get
            Return _IsNameEntry
        End Get
        Private Set(value As Boolean)
            _IsNameEntry = value
            _IsTableEntry = Not _IsNameEntry
        End Set
    End Property

    Private _IsTableEntry As Boolean

    Public Property IsTableEntry() As Boolean
        Get
            Return _IsTableEntry
        End Get
        Private Set(value As Boolean)
            _IsTableEntry = value
            _IsNameEntry = Not _IsTableEntry
        End Set
    End Property

    ''' <summary>
    ''' Adds an extra drill-down value to each ComboBoxItem
    ''' having an instance of ColoredComboBoxItem
    ''' On load, fill the list of Colors.
    ''' </summary>
    Sub ColorCombo_Click(ByVal sender As Object)

        Dim ColoredItem As New ColoredComboboxItem
        Dim StrName As String

        Try
            ' The loop runs over the KnownColor range from AliceBlue to YellowGreen. That range
            ' holds the named web colors but leaves out the system colors.
            For i As Int32 = KnownColor.AliceBlue To KnownColor.YellowGreen
                StrName = Convert.ToString(Color.FromKnownColor(i))
                ' Color.ToString gives text like "Color [Red]", which is 11 characters long.
                ' Substring(7, 11 - 8) skips the 7 characters of "Color [" and drops the closing
                ' "]", which leaves "Red".
                StrName = StrName.Substring(7, StrName.Length - 8)

                ' eliminate Black
                If UCase(StrName) <> UCase(Color.Black.Name) Then
                    ColoredItem = New ColoredComboboxItem()
                    ColoredItem.Text = StrName
                    ColoredItem.Color = Color.FromKnownColor(i)
                    ' Value holds the KnownColor number, so the item can be mapped back to the
                    ' enumeration later.
                    ColoredItem.Value = i
                    sender.Items.Add(ColoredItem)
                End If

            Next
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the list item including the
    ''' specific color for the
    ''' corresponding list item.
    ''' </summary>
    Sub ColorCombo_DrawItem(sender As Object, e As DrawItemEventArgs)

        Dim CurrentItem As ColoredComboboxItem

        Try
            e.DrawBackground()

            ' Index is -1 when there is no item to draw, such as an empty box. In that case only
            ' the background and focus rectangle are painted.
            If e.Index <> -1 Then
                CurrentItem = CType(sender.Items(e.Index), ColoredComboboxItem)
                ' print the specific text in the specific color.
                If e.State = (DrawItemState.Selected Or _
                              DrawItemState.NoFocusRect Or _
                              DrawItemState.NoAccelerator) Or _
                   e.State = (DrawItemState.Focus Or _
                              DrawItemState.Selected Or _
                              DrawItemState.NoFocusRect Or _
                              DrawItemState.NoAccelerator) Or _
                   e.State = (DrawItemState.ComboBoxEdit Or _
                              DrawItemState.Focus Or _
                              DrawItemState.Selected Or _
                              DrawItemState.NoFocusRect Or _
                              DrawItemState.NoAccelerator) _
                    Then
                    ' Selected items are written in white so the text stays readable on the
                    ' highlight color.
                    Using textBrush As New SolidBrush(White)
                        e.Graphics.DrawString(CurrentItem.Text, e.Font, textBrush, e.Bounds)
                    End Using

                Else
                    Using textBrush As New SolidBrush(CurrentItem.Color)
                        e.Graphics.DrawString(CurrentItem.Text, e.Font, textBrush, e.Bounds)
                    End Using
                End If
            End If

            e.DrawFocusRectangle()

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well as the one being checked. The
    ''' Checked test makes sure only the newly chosen theme acts. The order matters: the colors and
    ''' the theme name are set before UpdateSettings runs and before the HTML export for the current
    ''' round is rebuilt with them.
    ''' </summary>
    Sub RadioDesert_CheckedChanged(sender As Object, e As EventArgs)

        Try
            If CType(sender, RadioButton).Checked = True Then
                AlternateColor1 = _MainFrm.pictureBoxDesert1.BackColor
                AlternateColor2 = _MainFrm.pictureBoxDesert2.BackColor
                My.Settings.ColorTheme = "Desert"
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub RadioOcean_CheckedChanged(sender As Object, e As EventArgs)

        Try
            If CType(sender, RadioButton).Checked = True Then
                AlternateColor1 = _MainFrm.pictureBoxOcean1.BackColor
                AlternateColor2 = _MainFrm.pictureBoxOcean2.BackColor
                My.Settings.ColorTheme = "Ocean"
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub RadioUrban_CheckedChanged(sender As Object, e As EventArgs)

        Try
            If CType(sender, RadioButton).Checked = True Then
                AlternateColor1 = _MainFrm.pictureBoxUrban1.BackColor
                AlternateColor2 = _MainFrm.pictureBoxUrban2.BackColor
                My.Settings.ColorTheme = "Urban"
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub RadioCountry_CheckedChanged(sender As Object, e As EventArgs)

        Try
            If CType(sender, RadioButton).Checked = True Then
                AlternateColor1 = _MainFrm.pictureBoxCountry1.BackColor
                AlternateColor2 = _MainFrm.pictureBoxCountry2.BackColor
                My.Settings.ColorTheme = "Country"
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub RadioMountain_CheckedChanged(sender As Object, e As EventArgs)

        Try
            If CType(sender, RadioButton).Checked = True Then
                AlternateColor1 = _MainFrm.pictureBoxMountain1.BackColor
                AlternateColor2 = _MainFrm.pictureBoxMountain2.BackColor
                My.Settings.ColorTheme = "Mountain"
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub RadioGraybar_CheckedChanged(sender As Object, e As EventArgs)

        Try
            If CType(sender, RadioButton).Checked = True Then
                AlternateColor1 = _MainFrm.pictureBoxGraybar1.BackColor
                AlternateColor2 = _MainFrm.pictureBoxGraybar2.BackColor
                My.Settings.ColorTheme = "Graybar"
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the fixed themes, this copies the custom swatch colors into CustomColor1 and
    ''' CustomColor2 as well as into the alternate colors, so the custom variables follow what the
    ''' swatches show.
    ''' </summary>
    Sub RadioCustom_CheckedChanged(sender As Object, e As EventArgs)

        Try
            If CType(sender, RadioButton).Checked = True Then
                CustomColor1 = _MainFrm.pictureboxCustom1.BackColor
                AlternateColor1 = CustomColor1
                CustomColor2 = _MainFrm.pictureboxCustom2.BackColor
                AlternateColor2 = CustomColor2
                My.Settings.ColorTheme = "Custom"
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog opens on the current gradient color. Cancel leaves the variable, the preview and
    ''' the setting unchanged. Gradient colors do not trigger an HTML export refresh, unlike theme
    ''' changes.
    ''' </summary>
    Sub GradientColor1_Click(sender As Object, e As EventArgs)

        Try

            ' Set the dialog's properties.
            With _MainFrm.ColorDialog1
                .Color = GradientColor1
                .AllowFullOpen = True
                .AnyColor = True
                .SolidColorOnly = False
                .FullOpen = True
            End With

            ' Show the color dialog.
            If _MainFrm.ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                GradientColor1 = _MainFrm.ColorDialog1.Color
                _MainFrm.GradientColor1.BackColor = GradientColor1
                My.Settings.GradientColor1 = GradientColor1
                Controller.UpdateSettings(_MainFrm)
            End If


        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub GradientColor2_Click(sender As Object, e As EventArgs)

        Try

            ' Set the dialog's properties.
            With _MainFrm.ColorDialog1
                .Color = GradientColor2
                .AllowFullOpen = True
                .AnyColor = True
                .SolidColorOnly = False
                .FullOpen = True
            End With

            ' Show the color dialog.
            If _MainFrm.ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                GradientColor2 = _MainFrm.ColorDialog1.Color
                _MainFrm.GradientColor2.BackColor = GradientColor2
                My.Settings.GradientColor2 = GradientColor2
                Controller.UpdateSettings(_MainFrm)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same dialog flow as the gradient pickers. On OK it also calls Helper.UpdateProgressBarColor
    ''' after UpdateSettings, so the new color is applied to the progress bars at once.
    ''' </summary>
    Sub ProgressBarColor1_Click(sender As Object, e As EventArgs)

        Try

            ' Set the dialog's properties.
            With _MainFrm.ColorDialog1
                .Color = ProgressBarColor1
                .AllowFullOpen = True
                .AnyColor = True
                .SolidColorOnly = False
                .FullOpen = True
            End With

            ' Show the color dialog.
            If _MainFrm.ColorDialog1.ShowDialog = DialogResult.OK Then
                ProgressBarColor1 = _MainFrm.ColorDialog1.Color
                _MainFrm.ProgressBarColor1.BackColor = ProgressBarColor1
                My.Settings.ProgressBarColor1 = ProgressBarColor1
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Helper.UpdateProgressBarColor()
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub ProgressBarColor2_Click(sender As Object, e As EventArgs)

        Try

            ' Set the dialog's properties.
            With _MainFrm.ColorDialog1
                .Color = ProgressBarColor2
                .AllowFullOpen = True
                .AnyColor = True
                .SolidColorOnly = False
                .FullOpen = True
            End With
            ' Show the color dialog.
            If _MainFrm.ColorDialog1.ShowDialog = DialogResult.OK Then
                ProgressBarColor2 = _MainFrm.ColorDialog1.Color
                _MainFrm.ProgressBarColor2.BackColor = ProgressBarColor2
                My.Settings.ProgressBarColor2 = ProgressBarColor2
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Helper.UpdateProgressBarColor()
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checking RadioCustom first switches the theme to Custom. If it was not already checked, this
    ''' fires RadioCustom_CheckedChanged with the old custom colors. If the dialog is then
    ''' cancelled, the theme stays Custom with those old colors.
    ''' </summary>
    Sub pictureboxCustom1_Click(sender As Object, e As EventArgs)

        Try
            _MainFrm.RadioCustom.Checked = True
            ' Set the dialog's properties.
            With _MainFrm.ColorDialog1
                .Color = CustomColor1
                .AllowFullOpen = True
                .AnyColor = True
                .SolidColorOnly = False
                .FullOpen = True
            End With
            ' Show the color dialog.
            If _MainFrm.ColorDialog1.ShowDialog = DialogResult.OK Then
                CustomColor1 = _MainFrm.ColorDialog1.Color
                _MainFrm.pictureboxCustom1.BackColor = CustomColor1
                ' The alternate color is set directly because RadioCustom is already checked and
                ' its handler will not run again to copy the new color.
                AlternateColor1 = CustomColor1
                My.Settings.CustomColor1 = CustomColor1
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub pictureboxCustom2_Click(sender As Object, e As EventArgs)

        Try
            _MainFrm.RadioCustom.Checked = True
            With _MainFrm.ColorDialog1
                .Color = CustomColor2
                .AllowFullOpen = True
                .AnyColor = True
                .SolidColorOnly = False
                .FullOpen = True
            End With
            If _MainFrm.ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                CustomColor2 = _MainFrm.ColorDialog1.Color
                _MainFrm.pictureboxCustom2.BackColor = CustomColor2
                AlternateColor2 = CustomColor2
                My.Settings.CustomColor2 = CustomColor2
                Controller.UpdateSettings(_MainFrm)
                Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' sender.selecteditem is read late-bound. With no selection, selectedItem is Nothing, and
    ''' reading .Color throws, which goes to ErrorRoutine. The choice only changes AlternateColor1
    ''' and its preview; nothing is written to My.Settings here.
    ''' </summary>
    Sub comboColor1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Dim selectedItem As ColoredComboboxItem = sender.selecteditem
            AlternateColor1 = selectedItem.Color
            _MainFrm.PictureBox1.BackColor = selectedItem.Color
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    Sub comboColor2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim selectedItem As ColoredComboboxItem = sender.selecteditem
            AlternateColor2 = selectedItem.Color
            _MainFrm.PictureBox2.BackColor = selectedItem.Color
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' UpdatePrefImages first resets every preview from the stored colors. Any combo selections
    ''' then override the two previews. comboColor2 is applied only when comboColor1 also has a
    ''' selection.
    ''' </summary>
    Sub Button1_Click(sender As Object, e As EventArgs)

        Try
            UpdatePrefImages()

            ' comboColor2 is read only when it also has a selection.
            If _MainFrm.comboColor1.SelectedItem IsNot Nothing Then
                Dim selectedItem1 As New ColoredComboboxItem
                selectedItem1 = CType(_MainFrm.comboColor1.SelectedItem, ColoredComboboxItem)
                _MainFrm.PictureBox1.BackColor = selectedItem1.Color

                If _MainFrm.comboColor2.SelectedItem IsNot Nothing Then
                    Dim selectedItem2 As New ColoredComboboxItem
                    selectedItem2 = CType(_MainFrm.comboColor2.SelectedItem, ColoredComboboxItem)
                    _MainFrm.PictureBox2.BackColor = selectedItem2.Color
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current color variables onto their preview controls only. It does not read from
    ''' or write to My.Settings.
    ''' </summary>
    Sub UpdatePrefImages()

        Try
            _MainFrm.PictureBox1.BackColor = AlternateColor1
            _MainFrm.PictureBox2.BackColor = AlternateColor2
            _MainFrm.pictureboxCustom1.BackColor = CustomColor1
            _MainFrm.pictureboxCustom2.BackColor = CustomColor2
            _MainFrm.GradientColor1.BackColor = GradientColor1
            _MainFrm.GradientColor2.BackColor = GradientColor2
            _MainFrm.ProgressBarColor1.BackColor = ProgressBarColor1
            _MainFrm.ProgressBarColor2.BackColor = ProgressBarColor2

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads all colors from saved settings through GetColorsFromSettings and reapplies the
    ''' progress bar colors. There is no error handler here, so exceptions propagate to the caller.
    ''' </summary>
    Sub PropertyGrid_Click(sender As Object, e As EventArgs)

        GetColorsFromSettings(_MainFrm)
        Controller.Singleton.Helper.UpdateProgressBarColor()
    End Sub

    ''' <summary>
    ''' Refreshes the color previews each time the preferences tab is entered, so they match any
    ''' colors changed elsewhere.
    ''' </summary>
    Sub tbpref_Enter(sender As Object, e As EventArgs)

        Try
            UpdatePrefImages()

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    Public Sub tbScoreSettings_Enter(sender As Object, e As EventArgs)

        Try
            ' The text box is reloaded from the stored ByePoints setting each time the tab is
            ' entered, which discards any unvalidated edit.
            _MainFrm.txtSettingByePoints.Text = My.Settings.Item("ByePoints").ToString

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub tbUserSettings_Enter(sender As Object, e As EventArgs)

        Try
            ' Setting Checked here can raise the CheckStateChanged handlers below, which write the
            ' same value back to My.Settings.
            _MainFrm.chkPrefTips.Checked = CBool(My.Settings.Item("TipsTricks"))
            _MainFrm.chkSettingShowProgress.Checked = CBool(My.Settings.Item("ShowProgress"))
            _MainFrm.chkSettingShowBumps.Checked = CBool(My.Settings.Item("ShowBumps"))
            _MainFrm.chkSettingShowLotto.Checked = CBool(My.Settings.Item("ShowLotto"))

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub chkPrefTips_CheckStateChanged(sender As Object, e As EventArgs)
        ' Each check box writes its setting to My.Settings immediately.
        My.Settings.Item("TipsTricks") = _MainFrm.chkPrefTips.Checked
    End Sub

    Sub chkSettingShowProgress_CheckStateChanged(sender As Object, e As EventArgs)
        My.Settings.Item("ShowProgress") = _MainFrm.chkSettingShowProgress.Checked
    End Sub

    Sub chkSettingShowBumps_CheckStateChanged(sender As Object, e As EventArgs)
        My.Settings.Item("ShowBumps") = _MainFrm.chkSettingShowBumps.Checked
    End Sub

    Sub chkSettingShowLotto_CheckStateChanged(sender As Object, e As EventArgs)
        My.Settings.Item("ShowLotto") = _MainFrm.chkSettingShowLotto.Checked
    End Sub

    ''' <summary>
    ''' Runs after validation succeeds. The formatted text is stored in the setting, and its integer
    ''' value is applied to the tournament, so both agree. SmartFormat is called twice on the same
    ''' text.
    ''' </summary>
    Public Sub txtSettingByePoints_Validated(sender As Object, e As EventArgs)

        ' SmartFormat turns text that is not a number into "00", so such text gives 0 bye points.
        My.Settings.Item("ByePoints") = Controller.SmartFormat(_MainFrm.txtSettingByePoints.Text)
        Controller.Singleton.Tournament.ByePoints = CInt(Controller.SmartFormat(_MainFrm.txtSettingByePoints.Text))
    End Sub


    Sub btnFileAssoc_Click(sender As Object, e As EventArgs)

        Try
            ' Writes under HKEY_CLASSES_ROOT, which needs permission to write there. A failure
            ' such as access denied is caught and reported through ErrorRoutine. The .EPC
            ' extension is mapped to a program identifier key, and that key's shell\open\command
            ' holds the launch command.
            My.Computer.Registry.ClassesRoot.CreateSubKey(".EPC").SetValue("", "EuchrePad", Microsoft.Win32.RegistryValueKind.String)
            ' The command becomes the executable path in quotes, a space, "%l" in quotes, and a
            ' trailing space.
            My.Computer.Registry.ClassesRoot.CreateSubKey("EuchrePad\shell\open\command").SetValue("", Chr(34) & Application.ExecutablePath & Chr(34) & " " & Chr(34) & "%l" & Chr(34) & " ", Microsoft.Win32.RegistryValueKind.String)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the newly checked radio button acts. The unchecking event that the other button raises
    ''' is ignored.
    ''' </summary>
    Sub optEnterMethodName_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim rb As RadioButton = CType(sender, RadioButton)

        Try
            If rb.Checked Then
                optEnterMethod(eEnterMethod.em_NameMethod)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Sub optEnterMethodTable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim rb As RadioButton = CType(sender, RadioButton)

        Try
            If rb.Checked Then
                optEnterMethod(eEnterMethod.em_TableMethod)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps the radio buttons, the IsNameEntry/IsTableEntry pair and the two menu items in step.
    ''' Setting a radio button's Checked to True can raise its CheckedChanged handler, which calls
    ''' back in with the same mode. On that second call the button is already checked, so no further
    ''' event fires and the calls stop there.
    ''' </summary>
    Sub optEnterMethod(index As eEnterMethod)

        Try
            If index = eEnterMethod.em_NameMethod Then
                _MainFrm.optEnterMethodName.Checked = True
                IsNameEntry = True
                _MainFrm.NameEntryModeToolStripMenuItem.Checked = True
                _MainFrm.TableEntryModeToolStripMenuItem.Checked = False

            Else
                _MainFrm.optEnterMethodTable.Checked = True
                IsTableEntry = True
                _MainFrm.TableEntryModeToolStripMenuItem.Checked = True
                _MainFrm.NameEntryModeToolStripMenuItem.Checked = False
            End If

            ' The Singleton check lets this run before the controller exists. The
            ' EnterMethodChanged flag is set only when it does.
            If Controller.Singleton IsNot Nothing Then
                Controller.Singleton.EnterMethodChanged = True
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' The sender's Checked state after the click decides the mode. The other menu item is set to
    ''' the opposite value. If this item ends up unchecked, table mode is chosen. Unlike
    ''' optEnterMethod, this reaches Controller.Singleton without a null check to refresh the score
    ''' entry view.
    ''' </summary>
    Sub NameEntryModeToolStripMenuItem_Click(sender As Object, e As EventArgs)

        _MainFrm.TableEntryModeToolStripMenuItem.Checked = Not CType(sender, ToolStripMenuItem).Checked

        If CType(sender, ToolStripMenuItem).Checked = True Then
            optEnterMethod(eEnterMethod.em_NameMethod)
        Else
            optEnterMethod(eEnterMethod.em_TableMethod)
        End If

        Controller.Singleton.EnterScores.UpdateEntryMethod()
    End Sub

    ''' <summary>
    ''' Mirror of NameEntryModeToolStripMenuItem_Click with the two modes swapped.
    ''' </summary>
    Sub TableEntryModeToolStripMenuItem_Click(sender As Object, e As EventArgs)

        _MainFrm.NameEntryModeToolStripMenuItem.Checked = Not CType(sender, ToolStripMenuItem).Checked

        If CType(sender, ToolStripMenuItem).Checked = True Then
            optEnterMethod(eEnterMethod.em_TableMethod)
        Else
            optEnterMethod(eEnterMethod.em_NameMethod)
        End If

        Controller.Singleton.EnterScores.UpdateEntryMethod()
    End Sub

    Private Sub UpdateContextMenu()

    End Sub


    ''' <summary>
    ''' The browser hides the New Folder button, so only an existing folder can be picked. Cancel
    ''' leaves DataDir unchanged. The label is read back from the stored setting so that it shows
    ''' what was saved.
    ''' </summary>
    Sub btnDataLocation_Click(sender As Object, e As EventArgs)

        _MainFrm.FolderBrowserDialog1.Description = "Select Data File Location"
        _MainFrm.FolderBrowserDialog1.ShowNewFolderButton = False
        If _MainFrm.FolderBrowserDialog1.ShowDialog = DialogResult.OK Then

            ' change directory to path selected.
            My.Settings.DataDir = _MainFrm.FolderBrowserDialog1.SelectedPath
            Controller.UpdateSettings(_MainFrm)
            _MainFrm.lblDataLocation.Text = My.Settings.DataDir

        End If
    End Sub


End Class
