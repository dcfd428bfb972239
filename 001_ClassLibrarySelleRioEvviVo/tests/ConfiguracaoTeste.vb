Imports System.Xml.Serialization
Imports ClassLibrarySelleRioEvviVo

' Every test shares the one configuration file beside the assembly.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Writes the configuration file that the library reads beside the test assembly.</summary>
Public Module ConfiguracaoTeste
    Public Sub grava(cfg As configSistemaPDVSelleRioEvviVo)
        Using w As New StreamWriter(AppDomain.CurrentDomain.BaseDirectory + "config_sellerio_evvivo.xml")
            Call New XmlSerializer(GetType(configSistemaPDVSelleRioEvviVo)).Serialize(w, cfg)
        End Using
    End Sub
End Module
