Imports Mono.Data.Sqlite

Namespace Global.DAL

    ''' <summary>
    ''' Data access for the SQLite database Contatos.db kept in the program's folder. Parameters
    ''' come as parallel arrays: pNomes(i) is bound to pValores(i).
    ''' </summary>
    Public Class AcessoDB

        ' String de conexão com o banco que acompanha o programa
        Private Shared strConexao As String = _
            "Data Source=" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Contatos.db")

        ''' <summary>
        ''' Returns the rows selected by the given SQL.
        ''' </summary>
        Public Shared Function getRegistro(ByVal sql As String) As DataTable
            Dim tabela As New DataTable
            Using conexao As New SqliteConnection(strConexao)
                Using adaptador As New SqliteDataAdapter(sql, conexao)
                    adaptador.Fill(tabela)
                End Using
            End Using
            Return tabela
        End Function

        Public Shared Sub Salvar(ByVal pNomes As String(), ByVal pValores As String(), ByVal sql As String)
            executarComando(pNomes, pValores, sql)
        End Sub

        Public Shared Sub Alterar(ByVal pNomes As String(), ByVal pValores As String(), ByVal sql As String)
            executarComando(pNomes, pValores, sql)
        End Sub

        Public Shared Sub Deletar(ByVal pNomes As String(), ByVal pValores As String(), ByVal sql As String)
            executarComando(pNomes, pValores, sql)
        End Sub

        ''' <summary>
        ''' Runs the given SQL with each parameter name bound to its value.
        ''' </summary>
        Private Shared Sub executarComando(ByVal pNomes As String(), ByVal pValores As String(), ByVal sql As String)
            Using conexao As New SqliteConnection(strConexao)
                conexao.Open()
                Using comando As New SqliteCommand(sql, conexao)
                    For i As Integer = 0 To pNomes.Length - 1
                        comando.Parameters.AddWithValue(pNomes(i), pValores(i))
                    Next
                    comando.ExecuteNonQuery()
                End Using
            End Using
        End Sub

    End Class

End Namespace
