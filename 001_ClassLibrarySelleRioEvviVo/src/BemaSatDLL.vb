' Exposes three functions of a native SAT fiscal library to managed code through P/Invoke,
' alongside the Windows LoadLibrary call. Every string argument is marshalled as an ANSI
' null-terminated pointer, and each result comes back as a raw IntPtr that the caller must convert
' itself.
Imports System.Runtime.InteropServices

Public Class BemaSatDLL
    ' using windows dll
    Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As IntPtr

    ''' <summary>
    ''' The path starts with a backslash, so it resolves from the root of the current drive, not
    ''' from the program folder.
    ''' </summary>
    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_FISCAL\BemaSAT32.dll", EntryPoint:="EnviarDadosVenda")>
    Public Shared Function EnviarDadosVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosVenda As String) As IntPtr
    End Function

    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_FISCAL\BemaSAT32.dll", EntryPoint:="CancelarUltimaVenda")>
    Public Shared Function CancelarUltimaVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal chave As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosCancelamento As String) As IntPtr
    End Function

    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_FISCAL\BemaSAT32.dll", EntryPoint:="ConsultarStatusOperacional")>
    Public Shared Function ConsultarStatusOperacional(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String) As IntPtr
    End Function
End Class
