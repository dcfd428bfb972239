' Declares the same three SAT entry points as ControlID, with identical signatures but bound to a
' different native library, so calling code can use either class the same way. A kernel32
' LoadLibrary import sits alongside them.
Imports System.Runtime.InteropServices

Public Class DimepSAT
    <DllImport("kernel32", CharSet:=CharSet.Ansi, EntryPoint:="LoadLibraryA", ExactSpelling:=True, SetLastError:=True)>
    Public Shared Function LoadLibrary(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpLibFileName As String) As IntPtr

    End Function

    ''' <summary>
    ''' The path starts with a single backslash, so Windows reads it relative to the root of the
    ''' current drive, not the application folder. The file is looked up on whichever drive is
    ''' current when the first call is made.
    ''' </summary>
    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_DIMEP\dllsat.dll", EntryPoint:="EnviarDadosVenda")>
    Public Shared Function EnviarDadosVenda(ByVal numeroSessao As Integer,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal codigoDeAtivacao As String,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal dadosVenda As String) As IntPtr
    End Function

    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_DIMEP\dllsat.dll", EntryPoint:="CancelarUltimaVenda")>
    Public Shared Function CancelarUltimaVenda(ByVal numeroSessao As Integer,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal codigoDeAtivacao As String,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal chave As String,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal dadosCancelamento As String) As IntPtr
    End Function

    <DllImport("\DLL_IMPRESSORAS_FISCAIS\SAT_DIMEP\dllsat.dll", EntryPoint:="ConsultarStatusOperacional")>
    Public Shared Function ConsultarStatusOperacional(ByVal numeroSessao As Integer,
                                                      <MarshalAs(UnmanagedType.LPStr)>
                                                      ByVal codigoDeAtivacao As String) As IntPtr
    End Function
End Class
