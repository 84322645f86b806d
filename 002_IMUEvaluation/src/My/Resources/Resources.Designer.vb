Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("IMU_Evaluation.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property adisApi() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("adisApi", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property adisInterface() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("adisInterface", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property Analog() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Analog", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BLUE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BLUE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16133() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16133", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16201() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16201", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16203() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16203", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16209() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16209", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16210() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16210", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16265() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16265", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16266() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16266", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_162661() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_162661", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16300() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16300", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16334() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16334", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16365() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16365", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16375() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16375", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16448() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16448", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16460() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16460", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16470() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16470", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16480() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16480", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_164801() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_164801", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16485() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16485", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16500() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16500", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property CmdDataFile_16550() As String
            Get
                Return ResourceManager.GetString("CmdDataFile_16550", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property DevicesList() As String
            Get
                Return ResourceManager.GetString("DevicesList", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property DUTfunctions() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DUTfunctions", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property EVAL_SDRAM() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("EVAL_SDRAM", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GREEN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GREEN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Help_DataLog() As String
            Get
                Return ResourceManager.GetString("Help_DataLog", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RED() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RED", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16133() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16133", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16135() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16135", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16136() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16136", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16137() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16137", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16201() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16201", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16203() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16203", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16209() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16209", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16210() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16210", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16265() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16265", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16266() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16266", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16300() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16300", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16305() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16305", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16334() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16334", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16362() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16362", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16364() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16364", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16365() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16365", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16367() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16367", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16375() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16375", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16385() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16385", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16405() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16405", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16407() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16407", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16445() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16445", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16448() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16448", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16460() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16460", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_164601() As String
            Get
                Return ResourceManager.GetString("RegDataFile_164601", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16465_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16465_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16465_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16465_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16465_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16465_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16467_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16467_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16467_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16467_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16467_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16467_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_1646X() As String
            Get
                Return ResourceManager.GetString("RegDataFile_1646X", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16470() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16470", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16475() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16475", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16475_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16475_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16475_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16475_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16475_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16475_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16477_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16477_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16477_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16477_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16477_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16477_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16480() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16480", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16485() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16485", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16487() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16487", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16488() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16488", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16490() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16490", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16495_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16495_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16495_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16495_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16495_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16495_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16497_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16497_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16497_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16497_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16497_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16497_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16500() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16500", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16505_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16505_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16505_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16505_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16505_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16505_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16507_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16507_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16507_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16507_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16507_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16507_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16545_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16545_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16545_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16545_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16545_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16545_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16547_1() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16547_1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16547_2() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16547_2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16547_3() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16547_3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_16550() As String
            Get
                Return ResourceManager.GetString("RegDataFile_16550", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_22367() As String
            Get
                Return ResourceManager.GetString("RegDataFile_22367", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property RegDataFile_24000() As String
            Get
                Return ResourceManager.GetString("RegDataFile_24000", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RegMapClasses() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RegMapClasses", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property sdpApi1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("sdpApi1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property Tao_OpenGl() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Tao_OpenGl", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property Tao_Platform_Windows() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Tao_Platform_Windows", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
    End Module
End Namespace
