Option Strict On
Option Explicit On



Imports System.Runtime.InteropServices
Imports System.Reflection

Public Module K1000Reflector


    <LoaderOptimization(LoaderOptimization.MultiDomainHost)>
    Public Function GetK1000VersionUsingTempAppDomain(ByVal exeName As String) As String
      
        Dim k1000Version As String = ""
        Try
            Dim ad1FriendlyName As String = AppDomain.CurrentDomain.FriendlyName

            Dim exploreAppDomain As AppDomain = AppDomain.CreateDomain("TemporaryAppDomain")
            Try
                exploreAppDomain.SetData("K1000Version", "unknown")
                exploreAppDomain.SetData("K1000ExeName", exeName)
                exploreAppDomain.DoCallBack(AddressOf GetK1000VersionUsingTempAppDomainCallback)
                k1000Version = exploreAppDomain.GetData("K1000Version").ToString()
            Finally
                AppDomain.Unload(exploreAppDomain)
            End Try



        Catch ex As Exception
            LogInFile(0, $"Exception in GetK1000VersionUsingTempAppDomain: {ex.ToString()}")
        End Try

        Return k1000Version
    End Function
    Private Sub GetK1000VersionUsingTempAppDomainCallback()
        Dim result As String = ""
        Dim ad1 As AppDomain = AppDomain.CurrentDomain

        Dim ad1FriendlyName As String = ad1.FriendlyName


        Try
            AddHandler ad1.ReflectionOnlyAssemblyResolve, AddressOf MyReflectionOnlyLoadHandler


            Dim dalnelioDefsModule As Assembly = Assembly.ReflectionOnlyLoadFrom(Convert.ToString(ad1.GetData("K1000ExeName")))

            Dim types As IEnumerable(Of Type)
            Try
                types = dalnelioDefsModule.GetTypes()
            Catch ex As ReflectionTypeLoadException ' ReflectionOnlyLoadFrom doesn't resolve dependencies?
                types = ex.Types
            End Try


            Dim typeList As New List(Of Type)
            For Each t As Type In types
                If t IsNot Nothing AndAlso t.Namespace = "Welnemex1000.DALNELIO.Common.Defs.VB" Then
                    typeList.Add(t)
                    Exit For
                End If
            Next

            result = GetFieldValueAsStringForFieldName(typeList(0), "K1000_PRODUCT_VERSION")

        Catch ex As Exception
            Console.WriteLine(ex.ToString())

        End Try

        ad1.SetData("K1000Version", result)

    End Sub

    Public Function GetFieldValueAsStringForFieldName(ByVal type As Type, ByVal fieldName As String) As String
        ' get the list of fields
        Dim fields As FieldInfo() = type.GetFields()
        For Each fieldInfo As FieldInfo In fields
            ' check if the name of the field is the required one
            If fieldInfo.Name = fieldName Then
                ' get the value of that field as a string
                Return fieldInfo.GetValue(Nothing).ToString()
            End If
        Next


        ' in the case the field is not found return an empty string
        Return ""
    End Function


    Public Function MyReflectionOnlyLoadHandler(ByVal source As Object, ByVal e As ResolveEventArgs) As Assembly
        Return Nothing
    End Function

End Module
