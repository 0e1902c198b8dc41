' Starts the program by passing frmMain as the type argument to W10MPCL.FormSetting.SubMainStart.
' It also holds a module-wide list of c_AddedItems records that any code in the namespace can read
' or add to. Each c_AddedItems record is a read-only group of five strings fixed when it is built.
Namespace RegistryTools
Module Module_Main

    ''' <summary>
    ''' The list is created empty when the module is first used, and entries keep the order in which
    ''' they were added.
    ''' </summary>
    Public listAddedItems As New List(Of c_AddedItems)

    ''' <summary>
    ''' Windows Forms clipboard and COM calls need a single-threaded apartment, so this attribute
    ''' must stay on the entry point.
    ''' </summary>
    <STAThread()>
    Sub Main()
        W10MPCL.FormSetting.SubMainStart(Of frmMain)()
    End Sub

    Class c_AddedItems
        Private _MainKeyName As String
        Private _SubKeyName As String
        Private _ValueName As String
        Private _Value As String
        Private _LastWriteTime As String

        ''' <summary>
        ''' Each argument is stored exactly as given, with no checks, so null or empty strings pass
        ''' straight through; no property has a setter, so the values never change after
        ''' construction, and LastWriteTime stays unparsed text.
        ''' </summary>
        Public Sub New(MainKeyName As String, SubKeyName As String, ValueName As String, Value As String, LastWriteTime As String)
            _MainKeyName = MainKeyName
            _SubKeyName = SubKeyName
            _ValueName = ValueName
            _Value = Value
            _LastWriteTime = LastWriteTime
        End Sub

        ''' <summary>
        ''' 主键名
        ''' </summary>
        Public ReadOnly Property MainKeyName As String
            Get
                Return _MainKeyName
            End Get
        End Property

        ''' <summary>
        ''' 子项名称（不含前面的 \ 符号）
        ''' </summary>
        Public ReadOnly Property SubKeyName As String
            Get
                Return _SubKeyName
            End Get
        End Property

        ''' <summary>
        ''' 值项名称
        ''' </summary>
        Public ReadOnly Property ValueName As String
            Get
                Return _ValueName
            End Get
        End Property

        ''' <summary>
        ''' 值项的值
        ''' </summary>
        Public ReadOnly Property Value As String
            Get
                Return _Value
            End Get
        End Property

        ''' <summary>
        ''' 上次写入注册表的时间
        ''' </summary>
        Public ReadOnly Property LastWriteTime As String
            Get
                Return _LastWriteTime
            End Get
        End Property

    End Class

End Module
End Namespace
