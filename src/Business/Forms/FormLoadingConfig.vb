' Builds the dictionary of registered form configurations, keyed by Id, from every function group
' in the function configuration section. It stores the result in
' Helpers.Context.RegisterFormsConfigDictionary for later lookup. Any exception is logged and
' swallowed, so callers see no error.
Imports Fenbevel.Framework.Configurations.Functions
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Log
Namespace Business.Forms
    Public Class FormLoadingConfig
        Implements IFormConfigLoading

        Public Sub LoadConfig() Implements IFormConfigLoading.LoadConfig
            Try
                ' Runs only while the context dictionary is unset, so a second call after a
                ' successful build does nothing.
                If Helpers.Context.RegisterFormsConfigDictionary Is Nothing Then
                    Dim formsConfigDictionary As New Dictionary(Of String, FunctionConfigElement)
                    Dim section As FunctionSection = FunctionConfigurationManager.GetFunctionSection
                    Dim collection As FunctionCollections
                    Dim element As FunctionConfigElement
                    For indexGroup As Integer = 0 To section.FunctionGroup.Count - 1
                        collection = section.FunctionGroup(indexGroup).FunctionCollections
                        For i As Integer = 0 To collection.Count - 1
                            element = collection(i)
                            ' A repeated Id removes the earlier entry and logs the Id, so the
                            ' later element wins if it qualifies below; if it does not qualify,
                            ' that Id ends up absent.
                            If (formsConfigDictionary.ContainsKey(element.Id)) Then
                                formsConfigDictionary.Remove(element.Id)
                                LogManager.WriteLog("ID=" & element.Id & "的窗体已经注册！")
                            End If
                            If element.IsRegister _
                               And (Not element.Type Is Nothing) _
                               And element.Type <> String.Empty Then
                                formsConfigDictionary.Add(element.Id, element)
                            End If
                        Next
                    Next
                    ' Assigned only after the whole scan, so a failure partway leaves the context
                    ' value Nothing and the next call rebuilds from scratch.
                    Helpers.Context.RegisterFormsConfigDictionary = formsConfigDictionary
                End If
            Catch ex As Exception
                LogManager.WriteLog(ex)
            End Try

        End Sub
    End Class
End Namespace
