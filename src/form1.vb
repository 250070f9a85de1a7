Imports DAL

''' <summary>
''' Contact register screen; every database call goes through AcessoDB, with parameter names and
''' values passed as parallel arrays.
''' </summary>
Public Class form1

    ''' <summary>
    ''' Shared by the form load and every reload after a change, so the grid always shows all
    ''' columns of Contatos.
    ''' </summary>
    Dim selecionarDados As String = "Select * from Contatos"

#Region "Métodos para gerenciar no registros na tabela"

    ''' <summary>
    ''' Adds a contact after checking that name and e-mail are filled in and the user confirms.
    ''' </summary>
    Private Sub btnIncluir_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
            Handles btnIncluir.Click

        ' Valida se foram informados valores no Nome e Email.
        If txtNome.Text <> String.Empty AndAlso _
            txtEmail.Text <> String.Empty Then

            ' Se valores no nome e email foram informados, então prosseguir.
            If MessageBox.Show("Deseja incluir este Contato ?", "Incluir", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = _
                                Windows.Forms.DialogResult.Yes Then
                ' The grid is reloaded only when the call above returns without an error; on an
                ' exception the grid keeps its previous rows.
                Try

                    ' Definindo comando SQL para inclusao do contato
                    Dim sql As String = _
                        "Insert into Contatos (nome,email) values (@Nome,@Email)"

                    'Definindo matríz com o nome dos parâmetros que serão passados para a classe de acesso ao banco
                    Dim pNomes As String() = New String() {"@Nome", "@Email"}

                    'Definindo matríz com os valores dos parâmetros que serão passados para a classe de acesso ao banco
                    Dim pValores As String() = New String() {txtNome.Text, txtEmail.Text}

                    'Chamando método de salvar registro
                    AcessoDB.Salvar(pNomes, pValores, sql)

                    'Recarregando Dados
                    dgvContatos.DataSource = AcessoDB.getRegistro(selecionarDados)

                Catch ex As Exception
                    MessageBox.Show("Erro " & ex.Message)
                End Try
            End If

        Else
            MessageBox.Show("Informe os valores para nome e email do contato.")
        End If

    End Sub

    Private Sub btnLimpar_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
            Handles btnLimpar.Click
        ' This also empties txtID, so Excluir refuses to run until a row is entered again.
        limparControles(grpbContatos)
        txtNome.Focus()
    End Sub

    ''' <summary>
    ''' Empties every TextBox found directly inside the given container.
    ''' </summary>
    Private Sub limparControles(ByVal control As Control)

        ' Only direct children are visited, so text boxes inside a nested container would keep
        ' their text.
        For Each ctrl As Control In control.Controls

            ' Verificar se o contorle é do tipo TextBox
            If TypeOf ctrl Is TextBox Then

                ' convertê-lo para TextBox
                Dim txtbox As TextBox = DirectCast(ctrl, TextBox)

                ' Atribuir o teto do controle de texto como vazio para limpar o conteúdo
                txtbox.Text = String.Empty
            End If

        Next

    End Sub

    ''' <summary>
    ''' Fills the edit boxes from the row being entered. Columns are read by position, so the first
    ''' three columns of selecionarDados must be code, name and e-mail in that order. A null cell
    ''' gives an empty box; any other failure here is swallowed and leaves the boxes partly filled.
    ''' </summary>
    Private Sub dgvContatos_CellEnter(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgvContatos.CellEnter
        Try
            ' Atribuindo valores da linha selecionada nos controles da tela
            txtID.Text = dgvContatos.Rows(e.RowIndex).Cells(0).Value
            txtNome.Text = Convert.ToString(dgvContatos.Rows(e.RowIndex).Cells(1).Value)
            txtEmail.Text = Convert.ToString(dgvContatos.Rows(e.RowIndex).Cells(2).Value)
        Catch ex As Exception
            ' Ignorando exceções
        End Try

    End Sub

    Private Sub form1_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
            Handles MyBase.Load

        ' Carregando dados
        dgvContatos.DataSource = AcessoDB.getRegistro(selecionarDados)

    End Sub

    ''' <summary>
    ''' Deletes the contact whose code is in txtID, after the user confirms.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
            Handles btnExcluir.Click

        ' Valida se foi selecionado um contato para exclusao
        If txtID.Text = String.Empty Then

            ' Caso não tenha selecionado registro, exibir mensagem
            MessageBox.Show("Selecione um contato para excluir.")
        Else

            'Solicitar confirmação de exclusão
            If MessageBox.Show("Confirma exclusão deste registro ?", "Excluir", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = _
                                Windows.Forms.DialogResult.Yes Then
                ' txtID is editable, so the record removed is whatever Id the box holds at click
                ' time.
                Try

                    'Definindo string SQL que será executada para exclusão dos dados
                    Dim sql As String = "Delete from Contatos Where Id = @Id"

                    'Definindo matríz com o nome dos parâmetros que serão passados para a classe de acesso ao banco
                    Dim pNomes As String() = New String() {"Id"}

                    'Definindo matríz com os valores dos parâmetros que serão passados para a classe de acesso ao banco
                    Dim pValores As String() = New String() {txtID.Text}

                    'Efetuando exclusão
                    AcessoDB.Deletar(pNomes, pValores, sql)

                    'Recarregando Dados
                    dgvContatos.DataSource = AcessoDB.getRegistro(selecionarDados)

                Catch ex As Exception
                    MessageBox.Show("Erro " & ex.Message)
                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves the edited name and e-mail for the current code, after the user confirms.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click

        ' Valida se foram informados valores para Id, Nome e Email do contato
        If txtID.Text <> String.Empty AndAlso _
            txtNome.Text <> String.Empty AndAlso _
            txtEmail.Text <> String.Empty Then

            'Solicitar confirmação de alteração do contato
            If MessageBox.Show("Deseja alterar os dados deste contato ?", "Alterar", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = _
                                Windows.Forms.DialogResult.Yes Then
                ' The record changed is whichever Id txtID holds.
                Try

                    'Definindo string SQL que será executada para alterar os dados
                    Dim sql As String = "Update Contatos set nome = @nome, email=@email where Id=@id"

                    'Definindo matríz com o nome dos parâmetros que serão passados para a classe de acesso ao banco
                    Dim pNomes As String() = New String() {"@Nome", "@Email", "@Id"}

                    'Definindo matríz com os valores dos parâmetros que serão passados para a classe de acesso ao banco
                    Dim pValores As String() = New String() {txtNome.Text, txtEmail.Text, txtID.Text}

                    'Chamando método de salvar registro
                    AcessoDB.Alterar(pNomes, pValores, sql)

                    'Recarregando Dados
                    dgvContatos.DataSource = AcessoDB.getRegistro(selecionarDados)

                Catch ex As Exception
                    MessageBox.Show("Erro " & ex.Message)
                End Try
            End If

        Else

            ' Caso não tenha informado valores nos campos, exibir mensagem
            MessageBox.Show("Informe os valores para Id, nome e email do contato a ser alterado")

        End If


    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
            Handles btnSair.Click

        ' Solicitar confirmação para encerramento da apliação
        If MessageBox.Show("Deseja encerrar a aplicação  ?", "Sair", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = _
                            Windows.Forms.DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub

#End Region

End Class
