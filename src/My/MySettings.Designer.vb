Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Mono writes every setting that was not assigned in this run as an empty value, so each
        ''' one is assigned its own value before it is saved.
        ''' </summary>
        Public Overrides Sub Save()
            For Each prop As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(prop.Name) = Me(prop.Name)
            Next
            MyBase.Save()
        End Sub
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3.5.3.4")>  _
        Public ReadOnly Property Version() As String
            Get
                Return CType(Me("Version"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\Temp")>  _
        Public Property DataDir() As String
            Get
                Return CType(Me("DataDir"),String)
            End Get
            Set
                Me("DataDir") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Graybar")>  _
        Public Property ColorTheme() As String
            Get
                Return CType(Me("ColorTheme"),String)
            End Get
            Set
                Me("ColorTheme") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DarkGreen")>  _
        Public Property GradientColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("GradientColor1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GradientColor1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DarkKhaki")>  _
        Public Property GradientColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("GradientColor2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("GradientColor2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightBlue")>  _
        Public Property CustomColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("CustomColor1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CustomColor1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightBlue")>  _
        Public Property ProgressBarColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("ProgressBarColor1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ProgressBarColor1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property ProgressBarColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("ProgressBarColor2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ProgressBarColor2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0808() As Decimal
            Get
                Return CType(Me("Round_Payouts0808"),Decimal)
            End Get
            Set
                Me("Round_Payouts0808") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property percent0101() As Integer
            Get
                Return CType(Me("percent0101"),Integer)
            End Get
            Set
                Me("percent0101") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("70")>  _
        Public Property percent0201() As Integer
            Get
                Return CType(Me("percent0201"),Integer)
            End Get
            Set
                Me("percent0201") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property percent0301() As Integer
            Get
                Return CType(Me("percent0301"),Integer)
            End Get
            Set
                Me("percent0301") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property percent0302() As Integer
            Get
                Return CType(Me("percent0302"),Integer)
            End Get
            Set
                Me("percent0302") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property percent0303() As Integer
            Get
                Return CType(Me("percent0303"),Integer)
            End Get
            Set
                Me("percent0303") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property percent0401() As Integer
            Get
                Return CType(Me("percent0401"),Integer)
            End Get
            Set
                Me("percent0401") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property percent0402() As Integer
            Get
                Return CType(Me("percent0402"),Integer)
            End Get
            Set
                Me("percent0402") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property percent0403() As Integer
            Get
                Return CType(Me("percent0403"),Integer)
            End Get
            Set
                Me("percent0403") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property percent0404() As Integer
            Get
                Return CType(Me("percent0404"),Integer)
            End Get
            Set
                Me("percent0404") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property percent0501() As Integer
            Get
                Return CType(Me("percent0501"),Integer)
            End Get
            Set
                Me("percent0501") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property percent0502() As Integer
            Get
                Return CType(Me("percent0502"),Integer)
            End Get
            Set
                Me("percent0502") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property percent0503() As Integer
            Get
                Return CType(Me("percent0503"),Integer)
            End Get
            Set
                Me("percent0503") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property percent0504() As Integer
            Get
                Return CType(Me("percent0504"),Integer)
            End Get
            Set
                Me("percent0504") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property percent0505() As Integer
            Get
                Return CType(Me("percent0505"),Integer)
            End Get
            Set
                Me("percent0505") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property percent0601() As Integer
            Get
                Return CType(Me("percent0601"),Integer)
            End Get
            Set
                Me("percent0601") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AliceBlue")>  _
        Public Property CustomColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("CustomColor2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CustomColor2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property percent0202() As Integer
            Get
                Return CType(Me("percent0202"),Integer)
            End Get
            Set
                Me("percent0202") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property percent0602() As Integer
            Get
                Return CType(Me("percent0602"),Integer)
            End Get
            Set
                Me("percent0602") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property percent0603() As Integer
            Get
                Return CType(Me("percent0603"),Integer)
            End Get
            Set
                Me("percent0603") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property percent0604() As Integer
            Get
                Return CType(Me("percent0604"),Integer)
            End Get
            Set
                Me("percent0604") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property percent0605() As Integer
            Get
                Return CType(Me("percent0605"),Integer)
            End Get
            Set
                Me("percent0605") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property percent0606() As Integer
            Get
                Return CType(Me("percent0606"),Integer)
            End Get
            Set
                Me("percent0606") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property percent0701() As Integer
            Get
                Return CType(Me("percent0701"),Integer)
            End Get
            Set
                Me("percent0701") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property percent0702() As Integer
            Get
                Return CType(Me("percent0702"),Integer)
            End Get
            Set
                Me("percent0702") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property percent0703() As Integer
            Get
                Return CType(Me("percent0703"),Integer)
            End Get
            Set
                Me("percent0703") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property percent0704() As Integer
            Get
                Return CType(Me("percent0704"),Integer)
            End Get
            Set
                Me("percent0704") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property percent0705() As Integer
            Get
                Return CType(Me("percent0705"),Integer)
            End Get
            Set
                Me("percent0705") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property percent0706() As Integer
            Get
                Return CType(Me("percent0706"),Integer)
            End Get
            Set
                Me("percent0706") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property percent0707() As Integer
            Get
                Return CType(Me("percent0707"),Integer)
            End Get
            Set
                Me("percent0707") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38")>  _
        Public Property percent0801() As Integer
            Get
                Return CType(Me("percent0801"),Integer)
            End Get
            Set
                Me("percent0801") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property percent0802() As Integer
            Get
                Return CType(Me("percent0802"),Integer)
            End Get
            Set
                Me("percent0802") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property percent0803() As Integer
            Get
                Return CType(Me("percent0803"),Integer)
            End Get
            Set
                Me("percent0803") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property percent0804() As Integer
            Get
                Return CType(Me("percent0804"),Integer)
            End Get
            Set
                Me("percent0804") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property percent0805() As Integer
            Get
                Return CType(Me("percent0805"),Integer)
            End Get
            Set
                Me("percent0805") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property percent0806() As Integer
            Get
                Return CType(Me("percent0806"),Integer)
            End Get
            Set
                Me("percent0806") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property percent0807() As Integer
            Get
                Return CType(Me("percent0807"),Integer)
            End Get
            Set
                Me("percent0807") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property percent0808() As Integer
            Get
                Return CType(Me("percent0808"),Integer)
            End Get
            Set
                Me("percent0808") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout1() As Integer
            Get
                Return CType(Me("nmPayout1"),Integer)
            End Get
            Set
                Me("nmPayout1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout2() As Integer
            Get
                Return CType(Me("nmPayout2"),Integer)
            End Get
            Set
                Me("nmPayout2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout3() As Integer
            Get
                Return CType(Me("nmPayout3"),Integer)
            End Get
            Set
                Me("nmPayout3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout4() As Integer
            Get
                Return CType(Me("nmPayout4"),Integer)
            End Get
            Set
                Me("nmPayout4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout5() As Integer
            Get
                Return CType(Me("nmPayout5"),Integer)
            End Get
            Set
                Me("nmPayout5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout6() As Integer
            Get
                Return CType(Me("nmPayout6"),Integer)
            End Get
            Set
                Me("nmPayout6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout7() As Integer
            Get
                Return CType(Me("nmPayout7"),Integer)
            End Get
            Set
                Me("nmPayout7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout8() As Integer
            Get
                Return CType(Me("nmPayout8"),Integer)
            End Get
            Set
                Me("nmPayout8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property cbPayouts() As Integer
            Get
                Return CType(Me("cbPayouts"),Integer)
            End Get
            Set
                Me("cbPayouts") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property lblRemainingPayout() As Integer
            Get
                Return CType(Me("lblRemainingPayout"),Integer)
            End Get
            Set
                Me("lblRemainingPayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property chkDropCents() As Integer
            Get
                Return CType(Me("chkDropCents"),Integer)
            End Get
            Set
                Me("chkDropCents") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property dfltpercent0101() As Integer
            Get
                Return CType(Me("dfltpercent0101"),Integer)
            End Get
            Set
                Me("dfltpercent0101") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("70")>  _
        Public Property dfltpercent0201() As Integer
            Get
                Return CType(Me("dfltpercent0201"),Integer)
            End Get
            Set
                Me("dfltpercent0201") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property dfltpercent0202() As Integer
            Get
                Return CType(Me("dfltpercent0202"),Integer)
            End Get
            Set
                Me("dfltpercent0202") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property dfltpercent0301() As Integer
            Get
                Return CType(Me("dfltpercent0301"),Integer)
            End Get
            Set
                Me("dfltpercent0301") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property dfltpercent0302() As Integer
            Get
                Return CType(Me("dfltpercent0302"),Integer)
            End Get
            Set
                Me("dfltpercent0302") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property dfltpercent0303() As Integer
            Get
                Return CType(Me("dfltpercent0303"),Integer)
            End Get
            Set
                Me("dfltpercent0303") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property dfltpercent0401() As Integer
            Get
                Return CType(Me("dfltpercent0401"),Integer)
            End Get
            Set
                Me("dfltpercent0401") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property dfltpercent0402() As Integer
            Get
                Return CType(Me("dfltpercent0402"),Integer)
            End Get
            Set
                Me("dfltpercent0402") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property dfltpercent0403() As Integer
            Get
                Return CType(Me("dfltpercent0403"),Integer)
            End Get
            Set
                Me("dfltpercent0403") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property dfltpercent0404() As Integer
            Get
                Return CType(Me("dfltpercent0404"),Integer)
            End Get
            Set
                Me("dfltpercent0404") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property dfltpercent0501() As Integer
            Get
                Return CType(Me("dfltpercent0501"),Integer)
            End Get
            Set
                Me("dfltpercent0501") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property dfltpercent0502() As Integer
            Get
                Return CType(Me("dfltpercent0502"),Integer)
            End Get
            Set
                Me("dfltpercent0502") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property dfltpercent0503() As Integer
            Get
                Return CType(Me("dfltpercent0503"),Integer)
            End Get
            Set
                Me("dfltpercent0503") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property dfltpercent0504() As Integer
            Get
                Return CType(Me("dfltpercent0504"),Integer)
            End Get
            Set
                Me("dfltpercent0504") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property dfltpercent0505() As Integer
            Get
                Return CType(Me("dfltpercent0505"),Integer)
            End Get
            Set
                Me("dfltpercent0505") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property dfltpercent0601() As Integer
            Get
                Return CType(Me("dfltpercent0601"),Integer)
            End Get
            Set
                Me("dfltpercent0601") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property dfltpercent0602() As Integer
            Get
                Return CType(Me("dfltpercent0602"),Integer)
            End Get
            Set
                Me("dfltpercent0602") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property dfltpercent0603() As Integer
            Get
                Return CType(Me("dfltpercent0603"),Integer)
            End Get
            Set
                Me("dfltpercent0603") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property dfltpercent0604() As Integer
            Get
                Return CType(Me("dfltpercent0604"),Integer)
            End Get
            Set
                Me("dfltpercent0604") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property dfltpercent0605() As Integer
            Get
                Return CType(Me("dfltpercent0605"),Integer)
            End Get
            Set
                Me("dfltpercent0605") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property dfltpercent0606() As Integer
            Get
                Return CType(Me("dfltpercent0606"),Integer)
            End Get
            Set
                Me("dfltpercent0606") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property dfltpercent0701() As Integer
            Get
                Return CType(Me("dfltpercent0701"),Integer)
            End Get
            Set
                Me("dfltpercent0701") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property dfltpercent0702() As Integer
            Get
                Return CType(Me("dfltpercent0702"),Integer)
            End Get
            Set
                Me("dfltpercent0702") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property dfltpercent0703() As Integer
            Get
                Return CType(Me("dfltpercent0703"),Integer)
            End Get
            Set
                Me("dfltpercent0703") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property dfltpercent0704() As Integer
            Get
                Return CType(Me("dfltpercent0704"),Integer)
            End Get
            Set
                Me("dfltpercent0704") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property dfltpercent0705() As Integer
            Get
                Return CType(Me("dfltpercent0705"),Integer)
            End Get
            Set
                Me("dfltpercent0705") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property dfltpercent0706() As Integer
            Get
                Return CType(Me("dfltpercent0706"),Integer)
            End Get
            Set
                Me("dfltpercent0706") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property dfltpercent0707() As Integer
            Get
                Return CType(Me("dfltpercent0707"),Integer)
            End Get
            Set
                Me("dfltpercent0707") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38")>  _
        Public Property dfltpercent0801() As Integer
            Get
                Return CType(Me("dfltpercent0801"),Integer)
            End Get
            Set
                Me("dfltpercent0801") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property dfltpercent0802() As Integer
            Get
                Return CType(Me("dfltpercent0802"),Integer)
            End Get
            Set
                Me("dfltpercent0802") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property dfltpercent0803() As Integer
            Get
                Return CType(Me("dfltpercent0803"),Integer)
            End Get
            Set
                Me("dfltpercent0803") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property dfltpercent0804() As Integer
            Get
                Return CType(Me("dfltpercent0804"),Integer)
            End Get
            Set
                Me("dfltpercent0804") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property dfltpercent0805() As Integer
            Get
                Return CType(Me("dfltpercent0805"),Integer)
            End Get
            Set
                Me("dfltpercent0805") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property dfltpercent0806() As Integer
            Get
                Return CType(Me("dfltpercent0806"),Integer)
            End Get
            Set
                Me("dfltpercent0806") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property dfltpercent0807() As Integer
            Get
                Return CType(Me("dfltpercent0807"),Integer)
            End Get
            Set
                Me("dfltpercent0807") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property dfltpercent0808() As Integer
            Get
                Return CType(Me("dfltpercent0808"),Integer)
            End Get
            Set
                Me("dfltpercent0808") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property curPercent0101() As Decimal
            Get
                Return CType(Me("curPercent0101"),Decimal)
            End Get
            Set
                Me("curPercent0101") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0201() As Decimal
            Get
                Return CType(Me("curPercent0201"),Decimal)
            End Get
            Set
                Me("curPercent0201") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0202() As Decimal
            Get
                Return CType(Me("curPercent0202"),Decimal)
            End Get
            Set
                Me("curPercent0202") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0301() As Decimal
            Get
                Return CType(Me("curPercent0301"),Decimal)
            End Get
            Set
                Me("curPercent0301") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0302() As Decimal
            Get
                Return CType(Me("curPercent0302"),Decimal)
            End Get
            Set
                Me("curPercent0302") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0303() As Decimal
            Get
                Return CType(Me("curPercent0303"),Decimal)
            End Get
            Set
                Me("curPercent0303") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0401() As Decimal
            Get
                Return CType(Me("curPercent0401"),Decimal)
            End Get
            Set
                Me("curPercent0401") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0402() As Decimal
            Get
                Return CType(Me("curPercent0402"),Decimal)
            End Get
            Set
                Me("curPercent0402") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0403() As Decimal
            Get
                Return CType(Me("curPercent0403"),Decimal)
            End Get
            Set
                Me("curPercent0403") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0404() As Decimal
            Get
                Return CType(Me("curPercent0404"),Decimal)
            End Get
            Set
                Me("curPercent0404") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0501() As Decimal
            Get
                Return CType(Me("curPercent0501"),Decimal)
            End Get
            Set
                Me("curPercent0501") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0502() As Decimal
            Get
                Return CType(Me("curPercent0502"),Decimal)
            End Get
            Set
                Me("curPercent0502") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0503() As Decimal
            Get
                Return CType(Me("curPercent0503"),Decimal)
            End Get
            Set
                Me("curPercent0503") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0504() As Decimal
            Get
                Return CType(Me("curPercent0504"),Decimal)
            End Get
            Set
                Me("curPercent0504") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0505() As Decimal
            Get
                Return CType(Me("curPercent0505"),Decimal)
            End Get
            Set
                Me("curPercent0505") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0601() As Decimal
            Get
                Return CType(Me("curPercent0601"),Decimal)
            End Get
            Set
                Me("curPercent0601") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0602() As Decimal
            Get
                Return CType(Me("curPercent0602"),Decimal)
            End Get
            Set
                Me("curPercent0602") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0603() As Decimal
            Get
                Return CType(Me("curPercent0603"),Decimal)
            End Get
            Set
                Me("curPercent0603") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0604() As Decimal
            Get
                Return CType(Me("curPercent0604"),Decimal)
            End Get
            Set
                Me("curPercent0604") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0605() As Decimal
            Get
                Return CType(Me("curPercent0605"),Decimal)
            End Get
            Set
                Me("curPercent0605") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0606() As Decimal
            Get
                Return CType(Me("curPercent0606"),Decimal)
            End Get
            Set
                Me("curPercent0606") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0701() As Decimal
            Get
                Return CType(Me("curPercent0701"),Decimal)
            End Get
            Set
                Me("curPercent0701") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0702() As Decimal
            Get
                Return CType(Me("curPercent0702"),Decimal)
            End Get
            Set
                Me("curPercent0702") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0703() As Decimal
            Get
                Return CType(Me("curPercent0703"),Decimal)
            End Get
            Set
                Me("curPercent0703") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0704() As Decimal
            Get
                Return CType(Me("curPercent0704"),Decimal)
            End Get
            Set
                Me("curPercent0704") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0705() As Decimal
            Get
                Return CType(Me("curPercent0705"),Decimal)
            End Get
            Set
                Me("curPercent0705") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0706() As Decimal
            Get
                Return CType(Me("curPercent0706"),Decimal)
            End Get
            Set
                Me("curPercent0706") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0707() As Decimal
            Get
                Return CType(Me("curPercent0707"),Decimal)
            End Get
            Set
                Me("curPercent0707") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0801() As Decimal
            Get
                Return CType(Me("curPercent0801"),Decimal)
            End Get
            Set
                Me("curPercent0801") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0802() As Decimal
            Get
                Return CType(Me("curPercent0802"),Decimal)
            End Get
            Set
                Me("curPercent0802") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0803() As Decimal
            Get
                Return CType(Me("curPercent0803"),Decimal)
            End Get
            Set
                Me("curPercent0803") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0804() As Decimal
            Get
                Return CType(Me("curPercent0804"),Decimal)
            End Get
            Set
                Me("curPercent0804") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0805() As Decimal
            Get
                Return CType(Me("curPercent0805"),Decimal)
            End Get
            Set
                Me("curPercent0805") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0806() As Decimal
            Get
                Return CType(Me("curPercent0806"),Decimal)
            End Get
            Set
                Me("curPercent0806") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0807() As Decimal
            Get
                Return CType(Me("curPercent0807"),Decimal)
            End Get
            Set
                Me("curPercent0807") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property curPercent0808() As Decimal
            Get
                Return CType(Me("curPercent0808"),Decimal)
            End Get
            Set
                Me("curPercent0808") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout1_Round() As Decimal
            Get
                Return CType(Me("nmPayout1_Round"),Decimal)
            End Get
            Set
                Me("nmPayout1_Round") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout2_Round() As Decimal
            Get
                Return CType(Me("nmPayout2_Round"),Decimal)
            End Get
            Set
                Me("nmPayout2_Round") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout3_Round() As Decimal
            Get
                Return CType(Me("nmPayout3_Round"),Decimal)
            End Get
            Set
                Me("nmPayout3_Round") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout4_Round() As Decimal
            Get
                Return CType(Me("nmPayout4_Round"),Decimal)
            End Get
            Set
                Me("nmPayout4_Round") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout5_Round() As Decimal
            Get
                Return CType(Me("nmPayout5_Round"),Decimal)
            End Get
            Set
                Me("nmPayout5_Round") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout6_Round() As Decimal
            Get
                Return CType(Me("nmPayout6_Round"),Decimal)
            End Get
            Set
                Me("nmPayout6_Round") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout7_Round() As Decimal
            Get
                Return CType(Me("nmPayout7_Round"),Decimal)
            End Get
            Set
                Me("nmPayout7_Round") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property nmPayout8_Round() As Decimal
            Get
                Return CType(Me("nmPayout8_Round"),Decimal)
            End Get
            Set
                Me("nmPayout8_Round") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0101() As Decimal
            Get
                Return CType(Me("Payouts0101"),Decimal)
            End Get
            Set
                Me("Payouts0101") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0201() As Decimal
            Get
                Return CType(Me("Payouts0201"),Decimal)
            End Get
            Set
                Me("Payouts0201") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0202() As Decimal
            Get
                Return CType(Me("Payouts0202"),Decimal)
            End Get
            Set
                Me("Payouts0202") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0301() As Decimal
            Get
                Return CType(Me("Payouts0301"),Decimal)
            End Get
            Set
                Me("Payouts0301") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0302() As Decimal
            Get
                Return CType(Me("Payouts0302"),Decimal)
            End Get
            Set
                Me("Payouts0302") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0303() As Decimal
            Get
                Return CType(Me("Payouts0303"),Decimal)
            End Get
            Set
                Me("Payouts0303") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0401() As Decimal
            Get
                Return CType(Me("Payouts0401"),Decimal)
            End Get
            Set
                Me("Payouts0401") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0402() As Decimal
            Get
                Return CType(Me("Payouts0402"),Decimal)
            End Get
            Set
                Me("Payouts0402") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0403() As Decimal
            Get
                Return CType(Me("Payouts0403"),Decimal)
            End Get
            Set
                Me("Payouts0403") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0404() As Decimal
            Get
                Return CType(Me("Payouts0404"),Decimal)
            End Get
            Set
                Me("Payouts0404") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0501() As Decimal
            Get
                Return CType(Me("Payouts0501"),Decimal)
            End Get
            Set
                Me("Payouts0501") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0502() As Decimal
            Get
                Return CType(Me("Payouts0502"),Decimal)
            End Get
            Set
                Me("Payouts0502") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0503() As Decimal
            Get
                Return CType(Me("Payouts0503"),Decimal)
            End Get
            Set
                Me("Payouts0503") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0504() As Decimal
            Get
                Return CType(Me("Payouts0504"),Decimal)
            End Get
            Set
                Me("Payouts0504") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0505() As Decimal
            Get
                Return CType(Me("Payouts0505"),Decimal)
            End Get
            Set
                Me("Payouts0505") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0601() As Decimal
            Get
                Return CType(Me("Payouts0601"),Decimal)
            End Get
            Set
                Me("Payouts0601") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0602() As Decimal
            Get
                Return CType(Me("Payouts0602"),Decimal)
            End Get
            Set
                Me("Payouts0602") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0603() As Decimal
            Get
                Return CType(Me("Payouts0603"),Decimal)
            End Get
            Set
                Me("Payouts0603") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0604() As Decimal
            Get
                Return CType(Me("Payouts0604"),Decimal)
            End Get
            Set
                Me("Payouts0604") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0605() As Decimal
            Get
                Return CType(Me("Payouts0605"),Decimal)
            End Get
            Set
                Me("Payouts0605") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0606() As Decimal
            Get
                Return CType(Me("Payouts0606"),Decimal)
            End Get
            Set
                Me("Payouts0606") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0701() As Decimal
            Get
                Return CType(Me("Payouts0701"),Decimal)
            End Get
            Set
                Me("Payouts0701") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0702() As Decimal
            Get
                Return CType(Me("Payouts0702"),Decimal)
            End Get
            Set
                Me("Payouts0702") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0703() As Decimal
            Get
                Return CType(Me("Payouts0703"),Decimal)
            End Get
            Set
                Me("Payouts0703") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0704() As Decimal
            Get
                Return CType(Me("Payouts0704"),Decimal)
            End Get
            Set
                Me("Payouts0704") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0705() As Decimal
            Get
                Return CType(Me("Payouts0705"),Decimal)
            End Get
            Set
                Me("Payouts0705") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0706() As Decimal
            Get
                Return CType(Me("Payouts0706"),Decimal)
            End Get
            Set
                Me("Payouts0706") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0707() As Decimal
            Get
                Return CType(Me("Payouts0707"),Decimal)
            End Get
            Set
                Me("Payouts0707") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0801() As Decimal
            Get
                Return CType(Me("Payouts0801"),Decimal)
            End Get
            Set
                Me("Payouts0801") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0802() As Decimal
            Get
                Return CType(Me("Payouts0802"),Decimal)
            End Get
            Set
                Me("Payouts0802") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0803() As Decimal
            Get
                Return CType(Me("Payouts0803"),Decimal)
            End Get
            Set
                Me("Payouts0803") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0804() As Decimal
            Get
                Return CType(Me("Payouts0804"),Decimal)
            End Get
            Set
                Me("Payouts0804") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0805() As Decimal
            Get
                Return CType(Me("Payouts0805"),Decimal)
            End Get
            Set
                Me("Payouts0805") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0806() As Decimal
            Get
                Return CType(Me("Payouts0806"),Decimal)
            End Get
            Set
                Me("Payouts0806") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0807() As Decimal
            Get
                Return CType(Me("Payouts0807"),Decimal)
            End Get
            Set
                Me("Payouts0807") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Payouts0808() As Decimal
            Get
                Return CType(Me("Payouts0808"),Decimal)
            End Get
            Set
                Me("Payouts0808") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0101() As Decimal
            Get
                Return CType(Me("Round_Payouts0101"),Decimal)
            End Get
            Set
                Me("Round_Payouts0101") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0201() As Decimal
            Get
                Return CType(Me("Round_Payouts0201"),Decimal)
            End Get
            Set
                Me("Round_Payouts0201") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0202() As Decimal
            Get
                Return CType(Me("Round_Payouts0202"),Decimal)
            End Get
            Set
                Me("Round_Payouts0202") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0301() As Decimal
            Get
                Return CType(Me("Round_Payouts0301"),Decimal)
            End Get
            Set
                Me("Round_Payouts0301") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0302() As Decimal
            Get
                Return CType(Me("Round_Payouts0302"),Decimal)
            End Get
            Set
                Me("Round_Payouts0302") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0303() As Decimal
            Get
                Return CType(Me("Round_Payouts0303"),Decimal)
            End Get
            Set
                Me("Round_Payouts0303") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0401() As Decimal
            Get
                Return CType(Me("Round_Payouts0401"),Decimal)
            End Get
            Set
                Me("Round_Payouts0401") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0402() As Decimal
            Get
                Return CType(Me("Round_Payouts0402"),Decimal)
            End Get
            Set
                Me("Round_Payouts0402") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0403() As Decimal
            Get
                Return CType(Me("Round_Payouts0403"),Decimal)
            End Get
            Set
                Me("Round_Payouts0403") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0404() As Decimal
            Get
                Return CType(Me("Round_Payouts0404"),Decimal)
            End Get
            Set
                Me("Round_Payouts0404") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0501() As Decimal
            Get
                Return CType(Me("Round_Payouts0501"),Decimal)
            End Get
            Set
                Me("Round_Payouts0501") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0502() As Decimal
            Get
                Return CType(Me("Round_Payouts0502"),Decimal)
            End Get
            Set
                Me("Round_Payouts0502") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0503() As Decimal
            Get
                Return CType(Me("Round_Payouts0503"),Decimal)
            End Get
            Set
                Me("Round_Payouts0503") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0504() As Decimal
            Get
                Return CType(Me("Round_Payouts0504"),Decimal)
            End Get
            Set
                Me("Round_Payouts0504") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0505() As Decimal
            Get
                Return CType(Me("Round_Payouts0505"),Decimal)
            End Get
            Set
                Me("Round_Payouts0505") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0601() As Decimal
            Get
                Return CType(Me("Round_Payouts0601"),Decimal)
            End Get
            Set
                Me("Round_Payouts0601") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0602() As Decimal
            Get
                Return CType(Me("Round_Payouts0602"),Decimal)
            End Get
            Set
                Me("Round_Payouts0602") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0603() As Decimal
            Get
                Return CType(Me("Round_Payouts0603"),Decimal)
            End Get
            Set
                Me("Round_Payouts0603") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0604() As Decimal
            Get
                Return CType(Me("Round_Payouts0604"),Decimal)
            End Get
            Set
                Me("Round_Payouts0604") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0605() As Decimal
            Get
                Return CType(Me("Round_Payouts0605"),Decimal)
            End Get
            Set
                Me("Round_Payouts0605") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0606() As Decimal
            Get
                Return CType(Me("Round_Payouts0606"),Decimal)
            End Get
            Set
                Me("Round_Payouts0606") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0701() As Decimal
            Get
                Return CType(Me("Round_Payouts0701"),Decimal)
            End Get
            Set
                Me("Round_Payouts0701") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0702() As Decimal
            Get
                Return CType(Me("Round_Payouts0702"),Decimal)
            End Get
            Set
                Me("Round_Payouts0702") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0703() As Decimal
            Get
                Return CType(Me("Round_Payouts0703"),Decimal)
            End Get
            Set
                Me("Round_Payouts0703") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0704() As Decimal
            Get
                Return CType(Me("Round_Payouts0704"),Decimal)
            End Get
            Set
                Me("Round_Payouts0704") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0705() As Decimal
            Get
                Return CType(Me("Round_Payouts0705"),Decimal)
            End Get
            Set
                Me("Round_Payouts0705") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0706() As Decimal
            Get
                Return CType(Me("Round_Payouts0706"),Decimal)
            End Get
            Set
                Me("Round_Payouts0706") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0707() As Decimal
            Get
                Return CType(Me("Round_Payouts0707"),Decimal)
            End Get
            Set
                Me("Round_Payouts0707") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0801() As Decimal
            Get
                Return CType(Me("Round_Payouts0801"),Decimal)
            End Get
            Set
                Me("Round_Payouts0801") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0802() As Decimal
            Get
                Return CType(Me("Round_Payouts0802"),Decimal)
            End Get
            Set
                Me("Round_Payouts0802") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0803() As Decimal
            Get
                Return CType(Me("Round_Payouts0803"),Decimal)
            End Get
            Set
                Me("Round_Payouts0803") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0804() As Decimal
            Get
                Return CType(Me("Round_Payouts0804"),Decimal)
            End Get
            Set
                Me("Round_Payouts0804") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0805() As Decimal
            Get
                Return CType(Me("Round_Payouts0805"),Decimal)
            End Get
            Set
                Me("Round_Payouts0805") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0806() As Decimal
            Get
                Return CType(Me("Round_Payouts0806"),Decimal)
            End Get
            Set
                Me("Round_Payouts0806") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Round_Payouts0807() As Decimal
            Get
                Return CType(Me("Round_Payouts0807"),Decimal)
            End Get
            Set
                Me("Round_Payouts0807") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property txtExpense() As Decimal
            Get
                Return CType(Me("txtExpense"),Decimal)
            End Get
            Set
                Me("txtExpense") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TipsTricks() As Boolean
            Get
                Return CType(Me("TipsTricks"),Boolean)
            End Get
            Set
                Me("TipsTricks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property TipIndex() As Integer
            Get
                Return CType(Me("TipIndex"),Integer)
            End Get
            Set
                Me("TipIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property InTheHuntMax() As Integer
            Get
                Return CType(Me("InTheHuntMax"),Integer)
            End Get
            Set
                Me("InTheHuntMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowBumps() As Boolean
            Get
                Return CType(Me("ShowBumps"),Boolean)
            End Get
            Set
                Me("ShowBumps") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowLotto() As Boolean
            Get
                Return CType(Me("ShowLotto"),Boolean)
            End Get
            Set
                Me("ShowLotto") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowProgress() As Boolean
            Get
                Return CType(Me("ShowProgress"),Boolean)
            End Get
            Set
                Me("ShowProgress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("00")>  _
        Public Property ByePoints() As String
            Get
                Return CType(Me("ByePoints"),String)
            End Get
            Set
                Me("ByePoints") = value
            End Set
        End Property
    End Class
End Namespace
