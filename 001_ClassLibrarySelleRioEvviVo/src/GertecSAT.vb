Imports System.Runtime.InteropServices

Public Class GertecSAT
    'provavelmente chamadas de funções da DLL
    Public Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (
   ByVal lpLibFileName As String) As IntPtr

    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_GERTEC\GERSAT.dll")>
    Public Shared Function EnviarDadosVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosVenda As String) As IntPtr

    End Function

    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_GERTEC\GERSAT.dll")>
    Public Shared Function CancelarUltimaVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal chave As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosCancelamento As String) As IntPtr

    End Function

    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_GERTEC\GERSAT.dll")>
    Public Shared Function ConsultarStatusOperacional(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String) As IntPtr

    End Function

End Class
