' Registers business-service components from configuration and creates implementations on request.
' Each component is indexed twice: by its service name and by the Type that name resolves to. The
' two maps must stay in step, and every add and remove path changes both. GetObject(Of T) finds
' the component for T and builds its implementation type through its parameterless constructor.
Imports Fenbevel.Framework.Configurations.BusinessService
Imports Fenbevel.Framework.Log

Namespace BusinessService
    Public Class ComponentContainer
        Implements System.IDisposable
        Private config As BusinessServiceSection
        ''' <summary>
        ''' Keyed by the component's Service text, as returned by GetRegisterComponentId.
        ''' </summary>
        Private _dictionary As New Dictionary(Of String, ComponentElement)
        ''' <summary>
        ''' Keyed by the Type that the Service text resolves to. GetObject and IsRegisted(Type) use
        ''' this map.
        ''' </summary>
        Private _dictionaryType As New Dictionary(Of Type, ComponentElement)

        Public Sub New(ByVal config As BusinessServiceSection)
            Me.config = config
            Init()
        End Sub

        Private Sub Init()
            Dim index As Integer
            ' Each component is registered on its own, so one that fails does not stop the rest
            ' from being registered.
            For index = 0 To config.Components.Count - 1
                Try
                    Me.RegisterComponent(config.Components(index))
                Catch

                End Try
            Next
        End Sub

        Private Sub RegisterComponent(ByVal element As ComponentElement)
            Try
                ' A failure here, such as an unresolvable service name or a service that maps to
                ' an already registered Type, is logged and that component is skipped.
                Me.RegisterComponent(Me.GetRegisterComponentId(element), element)
            Catch tx As Exception
                ' The log call has its own guard, so a logging failure cannot escape from the
                ' constructor.
                Try
                    LogManager.WriteLog("注册组件:" + element.Type + "失败", tx)
                Catch

                End Try
            End Try
        End Sub

        Private Function GetRegisterComponentId(ByVal element As ComponentElement) As String
            ' The service name doubles as the registration key, so the same text serves as key and
            ' as a type name.
            GetRegisterComponentId = element.Service
        End Function

        Public Sub RegisterComponent(ByVal key As String, ByVal item As ComponentElement)
            ' A repeated key is ignored, so the first registration wins. The service type name is
            ' resolved with ignoreCase True and throws when it cannot be resolved, before either
            ' map is changed.
            If Not _dictionary.ContainsKey(key) Then
                ' The lookup is case-insensitive. Two keys that differ only in case resolve to the
                ' same Type, so the second Add throws and that registration fails.
                _dictionaryType.Add(Type.GetType(item.Service, True, True), item)
                _dictionary.Add(key, item)
            End If
        End Sub

        Public Function IsRegisted(ByVal key As String) As Boolean
            Return _dictionary.ContainsKey(key)
        End Function

        Public Function IsRegisted(ByVal serviceType As Type) As Boolean
            Return _dictionaryType.ContainsKey(serviceType)
        End Function

        ''' <summary>
        ''' An unregistered T throws KeyNotFoundException. An implementation type name that cannot
        ''' be resolved throws from Type.GetType. A type without a public parameterless constructor
        ''' throws from Activator.CreateInstance.
        ''' </summary>
        Public Function GetObject(Of T)() As T
            Dim obj As Object = Nothing
            Dim instanceType As Type
            Dim service As ComponentElement = GetComponent(GetType(T))
            instanceType = Type.GetType(service.Type, True, True)
            ' A new instance is created on every call; nothing is cached.
            obj = Activator.CreateInstance(instanceType)
            Return obj
        End Function
        Private Function GetComponent(Of T As ComponentElement)(ByVal key As String) As T
            Return CType(_dictionary(key), T)
        End Function

        Private Function GetComponent(Of T As ComponentElement)(ByVal serviceType As Type) As T
            Return CType(_dictionaryType(serviceType), T)
        End Function

        Private Function GetComponent(ByVal key As String) As ComponentElement
            Return Me.GetComponent(Of ComponentElement)(key)
        End Function

        Private Function GetComponent(ByVal serviceType As Type) As ComponentElement
            Return Me.GetComponent(Of ComponentElement)(serviceType)
        End Function

        Public Sub UnRegisterAllComponents()
            _dictionary.Clear()
            _dictionaryType.Clear()
        End Sub

        Public Sub UnRegisterComponent(ByVal key As String)
            If _dictionary.ContainsKey(key) Then
                ' Resolves the stored service name again to find the matching entry in the type
                ' map, so both maps lose the component.
                _dictionaryType.Remove(Type.GetType(Me.GetComponent(Of ComponentElement)(key).Service, True, True))
                _dictionary.Remove(key)
            End If
        End Sub
        Public Sub UnRegisterComponent(ByVal type As Type)
            If _dictionaryType.ContainsKey(type) Then
                ' Rebuilds the key from the stored element's service name to remove the matching
                ' entry in the name map.
                _dictionary.Remove(Me.GetRegisterComponentId(Me.GetComponent(type)))
                _dictionaryType.Remove(type)
            End If
        End Sub

        ''' <summary>
        ''' Clears both maps before marking the container disposed.
        ''' </summary>
        Public Sub Release()
            Me.UnRegisterAllComponents()
            Me.Dispose(True)
        End Sub

        Private disposedValue As Boolean = False    ' 检测冗余的调用
        ' IDisposable

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' Only sets the disposed flag; the registrations are cleared by Release or
            ' UnRegisterAllComponents, not here.
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        End Sub

        ' Visual Basic 添加此代码是为了正确实现可处置模式。

        Public Sub Dispose() Implements IDisposable.Dispose
            ' 不要更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
            Me.Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class
End Namespace
