' Declares the same three native entry points and LoadLibrary import as the Elgin declarations.
' Here dllsat.dll is bound by an explicit path, so a different native library with the same export
' names is reached. Results come back as raw IntPtr values.
Imports System.Runtime.InteropServices

Public Class EpsonSAT
    Public Declare Ansi Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As IntPtr

    ''' <summary>
    ''' A path with a leading backslash is resolved from the root of the current drive, not from the
    ''' application folder.
    ''' </summary>
    <DllImportAttribute("\DLL_IMPRESSORAS_FISCAIS\SAT_EPSON\dllsat.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function EnviarDadosVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosVenda As String) As IntPtr
    End Function

    <DllImportAttribute("\DLL_IMPRESSORAS_FISCAIS\SAT_EPSON\dllsat.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function CancelarUltimaVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal chave As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosCancelamento As String) As IntPtr
    End Function

    <DllImportAttribute("\DLL_IMPRESSORAS_FISCAIS\SAT_EPSON\dllsat.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function ConsultarStatusOperacional(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String) As IntPtr
    End Function

End Class
