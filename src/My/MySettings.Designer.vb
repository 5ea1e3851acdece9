Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.13.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings 자동 저장 기능"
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
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_최신초진차트보기() As Boolean
            Get
                Return CType(Me("Viewer_최신초진차트보기"),Boolean)
            End Get
            Set
                Me("Viewer_최신초진차트보기") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Viewer_화면저장() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("Viewer_화면저장"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("Viewer_화면저장") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_진료기록지최근부터() As Boolean
            Get
                Return CType(Me("Viewer_진료기록지최근부터"),Boolean)
            End Get
            Set
                Me("Viewer_진료기록지최근부터") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_월집계() As Boolean
            Get
                Return CType(Me("Viewer_월집계"),Boolean)
            End Get
            Set
                Me("Viewer_월집계") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_원본대조필표시() As Boolean
            Get
                Return CType(Me("Viewer_원본대조필표시"),Boolean)
            End Get
            Set
                Me("Viewer_원본대조필표시") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_미비기록관리서식() As Boolean
            Get
                Return CType(Me("Viewer_미비기록관리서식"),Boolean)
            End Get
            Set
                Me("Viewer_미비기록관리서식") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_충실도관리서식() As Boolean
            Get
                Return CType(Me("Viewer_충실도관리서식"),Boolean)
            End Get
            Set
                Me("Viewer_충실도관리서식") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_필수서식() As Boolean
            Get
                Return CType(Me("Viewer_필수서식"),Boolean)
            End Get
            Set
                Me("Viewer_필수서식") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_미청구항목조회안함() As Boolean
            Get
                Return CType(Me("Viewer_미청구항목조회안함"),Boolean)
            End Get
            Set
                Me("Viewer_미청구항목조회안함") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_참고사항출력안함() As Boolean
            Get
                Return CType(Me("Viewer_참고사항출력안함"),Boolean)
            End Get
            Set
                Me("Viewer_참고사항출력안함") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_주요증상출력안함() As Boolean
            Get
                Return CType(Me("Viewer_주요증상출력안함"),Boolean)
            End Get
            Set
                Me("Viewer_주요증상출력안함") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_주상병만출력() As Boolean
            Get
                Return CType(Me("Viewer_주상병만출력"),Boolean)
            End Get
            Set
                Me("Viewer_주상병만출력") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_상병출력안함() As Boolean
            Get
                Return CType(Me("Viewer_상병출력안함"),Boolean)
            End Get
            Set
                Me("Viewer_상병출력안함") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_대용량출력PDF() As Boolean
            Get
                Return CType(Me("Viewer_대용량출력PDF"),Boolean)
            End Get
            Set
                Me("Viewer_대용량출력PDF") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_표지출력() As Boolean
            Get
                Return CType(Me("Viewer_표지출력"),Boolean)
            End Get
            Set
                Me("Viewer_표지출력") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Viewer_표지출력용도() As String
            Get
                Return CType(Me("Viewer_표지출력용도"),String)
            End Get
            Set
                Me("Viewer_표지출력용도") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_NotShrinkToFit() As Boolean
            Get
                Return CType(Me("Viewer_NotShrinkToFit"),Boolean)
            End Get
            Set
                Me("Viewer_NotShrinkToFit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_진료기록지작성일시보기() As Boolean
            Get
                Return CType(Me("Viewer_진료기록지작성일시보기"),Boolean)
            End Get
            Set
                Me("Viewer_진료기록지작성일시보기") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_제증명출력시주민번호표시() As Boolean
            Get
                Return CType(Me("Viewer_제증명출력시주민번호표시"),Boolean)
            End Get
            Set
                Me("Viewer_제증명출력시주민번호표시") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_초진차트시간표시() As Boolean
            Get
                Return CType(Me("Viewer_초진차트시간표시"),Boolean)
            End Get
            Set
                Me("Viewer_초진차트시간표시") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_묶음출력안함() As Boolean
            Get
                Return CType(Me("Viewer_묶음출력안함"),Boolean)
            End Get
            Set
                Me("Viewer_묶음출력안함") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Viewer_위탁진료() As String
            Get
                Return CType(Me("Viewer_위탁진료"),String)
            End Get
            Set
                Me("Viewer_위탁진료") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_상병구분출력안함() As Boolean
            Get
                Return CType(Me("Viewer_상병구분출력안함"),Boolean)
            End Get
            Set
                Me("Viewer_상병구분출력안함") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_태블릿최근보기() As Boolean
            Get
                Return CType(Me("Viewer_태블릿최근보기"),Boolean)
            End Get
            Set
                Me("Viewer_태블릿최근보기") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_투약주사기록지참고사항() As Boolean
            Get
                Return CType(Me("Viewer_투약주사기록지참고사항"),Boolean)
            End Get
            Set
                Me("Viewer_투약주사기록지참고사항") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_간호기록지최근부터() As Boolean
            Get
                Return CType(Me("Viewer_간호기록지최근부터"),Boolean)
            End Get
            Set
                Me("Viewer_간호기록지최근부터") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_경과기록지최근부터() As Boolean
            Get
                Return CType(Me("Viewer_경과기록지최근부터"),Boolean)
            End Get
            Set
                Me("Viewer_경과기록지최근부터") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Viewer_지원실처리기록미처리처방제외() As Boolean
            Get
                Return CType(Me("Viewer_지원실처리기록미처리처방제외"),Boolean)
            End Get
            Set
                Me("Viewer_지원실처리기록미처리처방제외") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Viewer_출력사유지정() As String
            Get
                Return CType(Me("Viewer_출력사유지정"),String)
            End Get
            Set
                Me("Viewer_출력사유지정") = value
            End Set
        End Property
    End Class
End Namespace
