// Used by stubs/start.sh on a first start: creates the database and its tables through the
// program's own code (configSistemaPDVSelleRioEvviVo.criaAtualiazaBancoDados, as the settings
// screen's "Criar BD" does), with the configuration beside the program.
using System;
using ClassLibrarySelleRioEvviVo;

class CriaBanco
{
    static int Main()
    {
        var c = new configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC();
        string msg = (string)c.criaAtualiazaBancoDados(c.SQLLocalouRede, c.ServidorBanco, c.NomeInstanciaSqlServer, c.UsuarioSqlServer, c.SenhaSqlServer, c.PortaSQLServer);
        Console.WriteLine(msg);
        return msg.Contains("Tabelas Atualizadas com Sucesso") ? 0 : 1;
    }
}
