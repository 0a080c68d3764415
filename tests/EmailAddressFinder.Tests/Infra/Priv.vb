' Reaches private members (fields, properties, methods) of the program's forms by reflection.
Imports System.Runtime.ExceptionServices

Public Module Priv
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Value of the field or property name of obj (a Type for a Shared member).</summary>
    Public Function GetMember(obj As Object, name As String) As Object
        Return Invoke(obj, name, BindingFlags.GetField Or BindingFlags.GetProperty, {})
    End Function

    Public Sub SetMember(obj As Object, name As String, value As Object)
        Invoke(obj, name, BindingFlags.SetField Or BindingFlags.SetProperty, {value})
    End Sub

    ''' <summary>Calls method name of obj; the overload is chosen by the arguments.</summary>
    Public Function CallMember(obj As Object, name As String, ParamArray args As Object()) As Object
        Return Invoke(obj, name, BindingFlags.InvokeMethod, args)
    End Function

    Private Function Invoke(obj As Object, name As String, how As BindingFlags, args As Object()) As Object
        Dim t = If(TypeOf obj Is Type, CType(obj, Type), obj.GetType())
        Dim target = If(TypeOf obj Is Type, Nothing, obj)
        Try
            Return t.InvokeMember(name, how Or Any, Nothing, target, args)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Throw
        End Try
    End Function
End Module

Public Module Program
    ''' <summary>The program's own default instance My.Forms.(name) for this thread, the one the program's code reaches.</summary>
    Public Function DefaultForm(name As String) As Form
        Return CType(GetMember(GetMember(Type.GetType("EmailAddressFinder.My.MyProject, EmailAddressFinder", True), "Forms"), name), Form)
    End Function
End Module
