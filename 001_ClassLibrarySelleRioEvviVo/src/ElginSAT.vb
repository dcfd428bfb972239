' Declares entry points into a native dllsat.dll, which the loader finds through its normal search
' path. The three calls each take a session number and an activation code and send strings as ANSI
' character pointers. Each returns an IntPtr to the native result.
Imports System.Runtime.InteropServices

Public Class ElginSAT
    ''' <summary>
    ''' Takes an ANSI path and returns a module handle, or zero when the load fails.
    ''' </summary>
    Public Declare Ansi Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As IntPtr

    ''' <summary>
    ''' The result is declared as IntPtr, not String, so the marshaller does not try to free the
    ''' native result buffer.
    ''' </summary>
    <DllImportAttribute("dllsat.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function EnviarDadosVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosVenda As String) As IntPtr
    End Function

    <DllImportAttribute("dllsat.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function CancelarUltimaVenda(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String, <MarshalAs(UnmanagedType.LPStr)> ByVal chave As String, <MarshalAs(UnmanagedType.LPStr)> ByVal dadosCancelamento As String) As IntPtr
    End Function

    <DllImportAttribute("dllsat.dll", SetLastError:=False, ExactSpelling:=False)> Public Overloads Shared Function ConsultarStatusOperacional(ByVal numeroSessao As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal codigoDeAtivacao As String) As IntPtr
    End Function

End Class
