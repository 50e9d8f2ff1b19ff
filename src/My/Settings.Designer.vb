Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.10.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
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
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("COM1")>  _
        Public Property ComPort() As String
            Get
                Return CType(Me("ComPort"),String)
            End Get
            Set
                Me("ComPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property BaudRate() As Integer
            Get
                Return CType(Me("BaudRate"),Integer)
            End Get
            Set
                Me("BaudRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property WindowLocationX() As Integer
            Get
                Return CType(Me("WindowLocationX"),Integer)
            End Get
            Set
                Me("WindowLocationX") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property WindowLocationY() As Integer
            Get
                Return CType(Me("WindowLocationY"),Integer)
            End Get
            Set
                Me("WindowLocationY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("980")>  _
        Public Property WindowWidth() As Integer
            Get
                Return CType(Me("WindowWidth"),Integer)
            End Get
            Set
                Me("WindowWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800")>  _
        Public Property WindowHeight() As Integer
            Get
                Return CType(Me("WindowHeight"),Integer)
            End Get
            Set
                Me("WindowHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YAESU 9chr")>  _
        Public Property CmbRadio() As String
            Get
                Return CType(Me("CmbRadio"),String)
            End Get
            Set
                Me("CmbRadio") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkOnTop() As Boolean
            Get
                Return CType(Me("ChkOnTop"),Boolean)
            End Get
            Set
                Me("ChkOnTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AUTO")>  _
        Public Property CmbMode() As String
            Get
                Return CType(Me("CmbMode"),String)
            End Get
            Set
                Me("CmbMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://club.example/ftdxCAT")>  _
        Public Property SavedUrl() As String
            Get
                Return CType(Me("SavedUrl"),String)
            End Get
            Set
                Me("SavedUrl") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("HEX")>  _
        Public Property TextBox2() As String
            Get
                Return CType(Me("TextBox2"),String)
            End Get
            Set
                Me("TextBox2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO1")>  _
        Public Property BtTitolo1() As String
            Get
                Return CType(Me("BtTitolo1"),String)
            End Get
            Set
                Me("BtTitolo1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO2")>  _
        Public Property BtTitolo2() As String
            Get
                Return CType(Me("BtTitolo2"),String)
            End Get
            Set
                Me("BtTitolo2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.google.com")>  _
        Public Property BtLink1() As String
            Get
                Return CType(Me("BtLink1"),String)
            End Get
            Set
                Me("BtLink1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.wlog2000.com")>  _
        Public Property BtLink2() As String
            Get
                Return CType(Me("BtLink2"),String)
            End Get
            Set
                Me("BtLink2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO3")>  _
        Public Property BtTitolo3() As String
            Get
                Return CType(Me("BtTitolo3"),String)
            End Get
            Set
                Me("BtTitolo3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://n0call.example/n0call")>  _
        Public Property BtLink3() As String
            Get
                Return CType(Me("BtLink3"),String)
            End Get
            Set
                Me("BtLink3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO4")>  _
        Public Property BtTitolo4() As String
            Get
                Return CType(Me("BtTitolo4"),String)
            End Get
            Set
                Me("BtTitolo4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.qrz.com/db/n0call")>  _
        Public Property BtLink4() As String
            Get
                Return CType(Me("BtLink4"),String)
            End Get
            Set
                Me("BtLink4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO5")>  _
        Public Property BtTitolo5() As String
            Get
                Return CType(Me("BtTitolo5"),String)
            End Get
            Set
                Me("BtTitolo5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.qrzcq.com/")>  _
        Public Property BtLink5() As String
            Get
                Return CType(Me("BtLink5"),String)
            End Get
            Set
                Me("BtLink5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO6")>  _
        Public Property BtTitolo6() As String
            Get
                Return CType(Me("BtTitolo6"),String)
            End Get
            Set
                Me("BtTitolo6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://aprs.fi")>  _
        Public Property BtLink6() As String
            Get
                Return CType(Me("BtLink6"),String)
            End Get
            Set
                Me("BtLink6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO7")>  _
        Public Property BtTitolo7() As String
            Get
                Return CType(Me("BtTitolo7"),String)
            End Get
            Set
                Me("BtTitolo7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://aprs.to")>  _
        Public Property BtLink7() As String
            Get
                Return CType(Me("BtLink7"),String)
            End Get
            Set
                Me("BtLink7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO8")>  _
        Public Property BtTitolo8() As String
            Get
                Return CType(Me("BtTitolo8"),String)
            End Get
            Set
                Me("BtTitolo8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://hobby.example/ebike")>  _
        Public Property BtLink8() As String
            Get
                Return CType(Me("BtLink8"),String)
            End Get
            Set
                Me("BtLink8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO9")>  _
        Public Property BtTitolo9() As String
            Get
                Return CType(Me("BtTitolo9"),String)
            End Get
            Set
                Me("BtTitolo9") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://club.example/qsl/")>  _
        Public Property BtLink9() As String
            Get
                Return CType(Me("BtLink9"),String)
            End Get
            Set
                Me("BtLink9") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO10")>  _
        Public Property BtTitolo10() As String
            Get
                Return CType(Me("BtTitolo10"),String)
            End Get
            Set
                Me("BtTitolo10") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://hobby.example/ebike")>  _
        Public Property BtLink10() As String
            Get
                Return CType(Me("BtLink10"),String)
            End Get
            Set
                Me("BtLink10") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ChkResize() As Boolean
            Get
                Return CType(Me("ChkResize"),Boolean)
            End Get
            Set
                Me("ChkResize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.dxsummit.fi")>  _
        Public Property ultimaPagina() As String
            Get
                Return CType(Me("ultimaPagina"),String)
            End Get
            Set
                Me("ultimaPagina") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WindowIsMaximized() As Boolean
            Get
                Return CType(Me("WindowIsMaximized"),Boolean)
            End Get
            Set
                Me("WindowIsMaximized") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DxSum")>  _
        Public Property BtTitolo11() As String
            Get
                Return CType(Me("BtTitolo11"),String)
            End Get
            Set
                Me("BtTitolo11") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DxFun")>  _
        Public Property BtTitolo12() As String
            Get
                Return CType(Me("BtTitolo12"),String)
            End Get
            Set
                Me("BtTitolo12") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DxWatch")>  _
        Public Property BtTitolo13() As String
            Get
                Return CType(Me("BtTitolo13"),String)
            End Get
            Set
                Me("BtTitolo13") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PskRep")>  _
        Public Property BtTitolo14() As String
            Get
                Return CType(Me("BtTitolo14"),String)
            End Get
            Set
                Me("BtTitolo14") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("QRZ")>  _
        Public Property BtTitolo15() As String
            Get
                Return CType(Me("BtTitolo15"),String)
            End Get
            Set
                Me("BtTitolo15") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("425DX")>  _
        Public Property BtTitolo16() As String
            Get
                Return CType(Me("BtTitolo16"),String)
            End Get
            Set
                Me("BtTitolo16") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DxWorld")>  _
        Public Property BtTitolo17() As String
            Get
                Return CType(Me("BtTitolo17"),String)
            End Get
            Set
                Me("BtTitolo17") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ClubLog")>  _
        Public Property BtTitolo18() As String
            Get
                Return CType(Me("BtTitolo18"),String)
            End Get
            Set
                Me("BtTitolo18") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LvStrm")>  _
        Public Property BtTitolo19() As String
            Get
                Return CType(Me("BtTitolo19"),String)
            End Get
            Set
                Me("BtTitolo19") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.dxsummit.fi")>  _
        Public Property BtLink11() As String
            Get
                Return CType(Me("BtLink11"),String)
            End Get
            Set
                Me("BtLink11") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.dxfuncluster.com")>  _
        Public Property BtLink12() As String
            Get
                Return CType(Me("BtLink12"),String)
            End Get
            Set
                Me("BtLink12") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.dxwatch.com")>  _
        Public Property BtLink13() As String
            Get
                Return CType(Me("BtLink13"),String)
            End Get
            Set
                Me("BtLink13") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.pskreporter.info/pskmap.html")>  _
        Public Property BtLink14() As String
            Get
                Return CType(Me("BtLink14"),String)
            End Get
            Set
                Me("BtLink14") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.qrz.com")>  _
        Public Property BtLink15() As String
            Get
                Return CType(Me("BtLink15"),String)
            End Get
            Set
                Me("BtLink15") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.425dxn.org/")>  _
        Public Property BtLink16() As String
            Get
                Return CType(Me("BtLink16"),String)
            End Get
            Set
                Me("BtLink16") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.dx-world.net/")>  _
        Public Property BtLink17() As String
            Get
                Return CType(Me("BtLink17"),String)
            End Get
            Set
                Me("BtLink17") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://clublog.org")>  _
        Public Property BtLink18() As String
            Get
                Return CType(Me("BtLink18"),String)
            End Get
            Set
                Me("BtLink18") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://clublog.org/livestream")>  _
        Public Property BtLink19() As String
            Get
                Return CType(Me("BtLink19"),String)
            End Get
            Set
                Me("BtLink19") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.DxClusterClick.My.MySettings
            Get
                Return Global.DxClusterClick.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
