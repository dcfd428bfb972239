' Declares native entry points for a SAT fiscal device library, with a kernel32 LoadLibrary import
' alongside them. The three library functions take a session number and ANSI strings, including an
' activation code. Each returns a raw IntPtr, so the caller must read whatever the returned
' pointer refers to.
Imports System.Runtime.InteropServices

Public Class ControlID
    <DllImport("kernel32", CharSet:=CharSet.Ansi, EntryPoint:="LoadLibraryA", ExactSpelling:=True, SetLastError:=True)>
    Public Shared Function LoadLibrary(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpLibFileName As String) As IntPtr

    End Function

    ''' <summary>
    ''' The bare file name "libsatid.dll" is resolved through the Windows DLL search order on the
    ''' first call. If a module with that name was already loaded, for example through LoadLibrary
    ''' with a full path, the call binds to that module.
    ''' </summary>
    <DllImport("libsatid.dll", EntryPoint:="EnviarDadosVenda")>
    Public Shared Function EnviarDadosVenda(ByVal numeroSessao As Integer,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal codigoDeAtivacao As String,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal dadosVenda As String) As IntPtr
    End Function

    <DllImport("libsatid.dll", EntryPoint:="CancelarUltimaVenda")>
    Public Shared Function CancelarUltimaVenda(ByVal numeroSessao As Integer,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal codigoDeAtivacao As String,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal chave As String,
                                            <MarshalAs(UnmanagedType.LPStr)>
                                            ByVal dadosCancelamento As String) As IntPtr
    End Function

    <DllImport("libsatid.dll", EntryPoint:="ConsultarStatusOperacional")>
    Public Shared Function ConsultarStatusOperacional(ByVal numeroSessao As Integer,
                                                      <MarshalAs(UnmanagedType.LPStr)>
                                                      ByVal codigoDeAtivacao As String) As IntPtr
    End Function
End Class
