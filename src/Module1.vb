' Declares kernel32 event functions so callers can create an event, wait on it, reset it and close
' its handle, all as Integer values.
Imports System.Runtime.InteropServices

Module Module1

    <DllImport("Kernel32.Dll", EntryPoint:="CreateEventA")> Public Function CreateEvent(ByVal lpEventAttributes As Integer, ByVal bManualReset As Integer, ByVal bInitialState As Integer, ByVal lpName As Integer) As Integer
    End Function

    <DllImport("Kernel32.DLL", EntryPoint:="WaitForSingleObject")> Public Function WaitForSingleObject(ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    End Function

    <DllImport("Kernel32.Dll", EntryPoint:="CloseHandle")> Public Function CloseHandle(ByVal hObject As Integer) As Integer
    End Function

    ''' <summary>
    ''' A manual-reset event stays signaled until this is called.
    ''' </summary>
    Public Declare Function ResetEvent Lib "kernel32" (ByVal hEvent As Integer) As Integer

    ''' <summary>
    ''' WaitForSingleObject returns this value when the handle became signaled.
    ''' </summary>
    Public Const WAIT_OBJECT_0 As Integer = 0

End Module
