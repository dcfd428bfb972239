Imports System.Runtime.InteropServices

''' <summary>
''' Native SAT calls of the Sweda device, bound to its driver as CFeSatFiscal preloads it with
''' LoadLibrary. Strings go out as ANSI, and results come back as raw IntPtr.
''' </summary>
Public Class SwedaSAT
    Public Declare Ansi Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As IntPtr

    <DllImportAttribute("\DLL_IMPRESSORAS_FISCAIS\SAT_SWEDA\SATDLL.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function EnviarDadosVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosVenda As String) As IntPtr
    End Function

    <DllImportAttribute("\DLL_IMPRESSORAS_FISCAIS\SAT_SWEDA\SATDLL.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function CancelarUltimaVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal chave As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosCancelamento As String) As IntPtr
    End Function

    <DllImportAttribute("\DLL_IMPRESSORAS_FISCAIS\SAT_SWEDA\SATDLL.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function ConsultarStatusOperacional(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String) As IntPtr
    End Function

End Class
