Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  형식화된 지역화된 문자열 등을 찾는 데 사용되는 강력한 형식의 리소스 클래스입니다.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  이 클래스에서 사용하는 캐시된 ResourceManager 인스턴스를 반환합니다.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VM82PA1.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  이 강력한 형식의 리소스 클래스를 사용하여 모든 리소스 조회에 대해 현재 스레드의 CurrentUICulture 속성을
        '''  재정의합니다.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property stCommErrMsg() As String
            Get
                Return ResourceManager.GetString("stCommErrMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadDataNo() As String
            Get
                Return ResourceManager.GetString("stHeadDataNo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadDate() As String
            Get
                Return ResourceManager.GetString("stHeadDate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadDeno() As String
            Get
                Return ResourceManager.GetString("stHeadDeno", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadDOD() As String
            Get
                Return ResourceManager.GetString("stHeadDOD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadDOF() As String
            Get
                Return ResourceManager.GetString("stHeadDOF", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadDOR() As String
            Get
                Return ResourceManager.GetString("stHeadDOR", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadFRange() As String
            Get
                Return ResourceManager.GetString("stHeadFRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadIDMode() As String
            Get
                Return ResourceManager.GetString("stHeadIDMode", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadMLvl() As String
            Get
                Return ResourceManager.GetString("stHeadMLvl", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stHeadOver() As String
            Get
                Return ResourceManager.GetString("stHeadOver", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property stItemErrMsg() As String
            Get
                Return ResourceManager.GetString("stItemErrMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str129() As String
            Get
                Return ResourceManager.GetString("str129", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str134() As String
            Get
                Return ResourceManager.GetString("str134", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str135() As String
            Get
                Return ResourceManager.GetString("str135", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str16() As String
            Get
                Return ResourceManager.GetString("str16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str17() As String
            Get
                Return ResourceManager.GetString("str17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str19() As String
            Get
                Return ResourceManager.GetString("str19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str21() As String
            Get
                Return ResourceManager.GetString("str21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str22() As String
            Get
                Return ResourceManager.GetString("str22", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str64() As String
            Get
                Return ResourceManager.GetString("str64", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str65() As String
            Get
                Return ResourceManager.GetString("str65", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str66() As String
            Get
                Return ResourceManager.GetString("str66", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str67() As String
            Get
                Return ResourceManager.GetString("str67", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str68() As String
            Get
                Return ResourceManager.GetString("str68", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str69() As String
            Get
                Return ResourceManager.GetString("str69", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str70() As String
            Get
                Return ResourceManager.GetString("str70", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str71() As String
            Get
                Return ResourceManager.GetString("str71", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str72() As String
            Get
                Return ResourceManager.GetString("str72", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str73() As String
            Get
                Return ResourceManager.GetString("str73", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str74() As String
            Get
                Return ResourceManager.GetString("str74", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str75() As String
            Get
                Return ResourceManager.GetString("str75", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str76() As String
            Get
                Return ResourceManager.GetString("str76", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str77() As String
            Get
                Return ResourceManager.GetString("str77", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str78() As String
            Get
                Return ResourceManager.GetString("str78", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str79() As String
            Get
                Return ResourceManager.GetString("str79", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str80() As String
            Get
                Return ResourceManager.GetString("str80", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str81() As String
            Get
                Return ResourceManager.GetString("str81", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str84() As String
            Get
                Return ResourceManager.GetString("str84", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str97() As String
            Get
                Return ResourceManager.GetString("str97", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property strFileFilter() As String
            Get
                Return ResourceManager.GetString("strFileFilter", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property strFormSetup() As String
            Get
                Return ResourceManager.GetString("strFormSetup", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property strFormVersionInfo() As String
            Get
                Return ResourceManager.GetString("strFormVersionInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property strMenuFileSave() As String
            Get
                Return ResourceManager.GetString("strMenuFileSave", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property strMenuSetup() As String
            Get
                Return ResourceManager.GetString("strMenuSetup", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property strMenuVersionInfo() As String
            Get
                Return ResourceManager.GetString("strMenuVersionInfo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property strProductName() As String
            Get
                Return ResourceManager.GetString("strProductName", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
