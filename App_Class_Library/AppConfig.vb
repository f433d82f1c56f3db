''' <summary>
''' 程序配置：存放在程序目录下的 AppConfig.ini 中，经 ZalvaNor.INI_ReadWrite 读写。
''' [AppConfig] 节为固定项（连接串、产品、客户等），[Parameter] 节为运行中保存的参数。
''' New AppConfig(Key) 建立的实例，Parameter 不给名称时读写的是这个 Key。
''' </summary>
Public Class AppConfig
    ''' <summary>
    ''' Fallback parameter name for Parameter and Item when they get no name; only the Key
    ''' constructor sets it.
    ''' </summary>
    Private mKey As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal Key As String)
        mKey = Key
    End Sub

    ''' <summary>
    ''' A new INI_ReadWrite is built on every call, so each property access opens its own reader
    ''' over AppConfig.ini in AppPath. No reader is cached between calls.
    ''' </summary>
    Private Function Ini(ByVal Section As String) As INI_ReadWrite
        Return New INI_ReadWrite(IO.Path.Combine(AppPath, "AppConfig.ini"), Section)
    End Function

    ' 未找到的项读出为空串
    Private Function Fixed(ByVal Name As String) As String
        Return Ini("AppConfig")(Name)
    End Function

    ' 程序目录，末尾不带分隔符（测试宿主下 Application.StartupPath 是宿主的目录，故用 BaseDirectory）
    Public ReadOnly Property AppPath() As String
        Get
            ' TrimEnd strips every trailing separator, so the result never ends with one.
            ' Path.Combine in Ini adds it back.
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar)
        End Get
    End Property

    Public ReadOnly Property ConnectString() As String
        Get
            Return Fixed("ConnectString")
        End Get
    End Property

    Public ReadOnly Property Product() As String
        Get
            Return Fixed("Product")
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return Fixed("Version")
        End Get
    End Property

    Public ReadOnly Property Company() As String
        Get
            Return Fixed("Company")
        End Get
    End Property

    Public ReadOnly Property Address() As String
        Get
            Return Fixed("Address")
        End Get
    End Property

    Public ReadOnly Property Tel() As String
        Get
            Return Fixed("Tel")
        End Get
    End Property

    Public ReadOnly Property Clientele() As String
        Get
            Return Fixed("Clientele")
        End Get
    End Property

    Public ReadOnly Property ClienteleAlias() As String
        Get
            Return Fixed("ClienteleAlias")
        End Get
    End Property

    ' 参数：写入即保存到文件；不给名称时用构造时的 Key
    Public Property Parameter(Optional ByVal Name As String = "") As String
        Get
            ' A Name of "" falls back to mKey. On an instance built with New(), mKey is "" as
            ' well.
            If Name = "" Then Name = mKey
            Return Ini("Parameter")(Name)
        End Get
        Set(ByVal Value As String)
            If Name = "" Then Name = mKey
            ' Reads and writes both use the [Parameter] section, so the fixed [AppConfig] entries
            ' cannot be changed through this property.
            Ini("Parameter")(Name) = Value
        End Set
    End Property

    ' 同 Parameter(Name)，如 aps("货币角分位处理方式")
    Default Public Property Item(ByVal Name As String) As String
        Get
            ' An explicit "" here still falls back to mKey, because Parameter applies that rule.
            Return Parameter(Name)
        End Get
        Set(ByVal Value As String)
            Parameter(Name) = Value
        End Set
    End Property
End Class
