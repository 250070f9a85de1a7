Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Acessando_SQLite
Imports DAL
Imports Xunit

''' <summary>
''' The jobs of the contact screen, done as a user does them: buttons clicked and questions
''' answered, on a copy of the Contatos.db shipped with the program.
''' </summary>
Public Class form1Tests
    Implements IDisposable

    ' Banco que o programa abre (na pasta dos testes) e banco que acompanha o programa
    Private banco As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Contatos.db")
    ''' <summary>
    ''' Four folders up from the test output folder, then src; the shipped database must exist
    ''' there, because each test starts by copying it.
    ''' </summary>
    Private original As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "Contatos.db")

    ' Sob o Mono a caixa de mensagem guarda o texto neste campo
    Private textoDaCaixa As FieldInfo = GetType(Form).Assembly _
        .GetType("System.Windows.Forms.MessageBox+MessageBoxForm") _
        .GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)

    ''' <summary>
    ''' The form under test; xUnit builds a new instance of this class for each test, so every test
    ''' gets a fresh form and a fresh database copy.
    ''' </summary>
    Private tela As form1

    ''' <summary>
    ''' Overwrites the test copy with the shipped database, adds Ana and then Bruno, and only then
    ''' builds the form so its grid loads both. Tests assume the copied table starts empty, so Ana
    ''' is row 0 with code 1 and Bruno is row 1 with code 2.
    ''' </summary>
    Public Sub New()
        File.Copy(original, banco, True)
        Dim sql As String = "Insert into Contatos (nome,email) values (@Nome,@Email)"
        AcessoDB.Salvar({"@Nome", "@Email"}, {"Ana", "ana@email.com"}, sql)
        AcessoDB.Salvar({"@Nome", "@Email"}, {"Bruno", "bruno@email.com"}, sql)
        tela = New form1
        tela.Show()
        ' Handles pending window messages so the shown form is ready before a test reads its
        ' controls.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tela.Dispose()
    End Sub

    ''' <summary>
    ''' Searches nested containers too; if no control has that name, indexing the empty result
    ''' throws.
    ''' </summary>
    Private Function controle(ByVal nome As String) As Control
        Return tela.Controls.Find(nome, True)(0)
    End Function

    ''' <summary>
    ''' Reads straight from the database, so asserts check what was stored rather than what the grid
    ''' shows.
    ''' </summary>
    Private Function contatos() As DataTable
        Return AcessoDB.getRegistro("Select * from Contatos")
    End Function

    ''' <summary>
    ''' Expects the grid to be bound to a DataTable; a reload after a save shows up as a new count.
    ''' </summary>
    Private Function linhasDaGrade() As Integer
        Return CType(CType(controle("dgvContatos"), DataGridView).DataSource, DataTable).Rows.Count
    End Function

    Private Sub preencher(ByVal id As String, ByVal nome As String, ByVal email As String)
        controle("txtID").Text = id
        controle("txtNome").Text = nome
        controle("txtEmail").Text = email
    End Sub

    ''' <summary>
    ''' The order is code, name, email, matching the arrays the tests compare with.
    ''' </summary>
    Private Function caixas() As String()
        Return {controle("txtID").Text, controle("txtNome").Text, controle("txtEmail").Text}
    End Function

    ''' <summary>
    ''' Clicks the button and answers the message boxes it opens in order (any beyond the given
    ''' answers get OK); returns their texts.
    ''' </summary>
    Private Function clicar(ByVal botao As String, ByVal ParamArray respostas() As DialogResult) As List(Of String)
        Dim textos As New List(Of String)
        Dim respondidas As New List(Of Form)
        ' The timer ticks on the UI thread; while PerformClick waits inside a modal box, that
        ' box's message loop still runs the ticks, which is how the boxes get answered.
        Using relogio As New Timer With {.Interval = 20}
            AddHandler relogio.Tick,
                Sub()
                    ' Each tick answers at most one new box; respondidas stops a box that is still
                    ' closing from being answered twice.
                    For Each caixa As Form In Application.OpenForms
                        If caixa IsNot tela AndAlso Not respondidas.Contains(caixa) Then
                            respondidas.Add(caixa)
                            ' The value is read by reflection and added to the list as a string.
                            textos.Add(textoDaCaixa.GetValue(caixa))
                            ' Setting DialogResult closes the modal box. For example, with one
                            ' answer Yes, the first box gives a count of 1, which is at most 1, so
                            ' it gets respostas(0) = Yes; a second box gives 2, which is more than
                            ' 1, so it gets OK.
                            caixa.DialogResult = If(textos.Count <= respostas.Length, respostas(textos.Count - 1), DialogResult.OK)
                            Exit For
                        End If
                    Next
                End Sub
            relogio.Start()
            ' Returns only when the click handler and all its boxes have finished; leaving the
            ' Using block then disposes the timer.
            CType(controle(botao), Button).PerformClick()
        End Using
        Return textos
    End Function

    <Fact>
    Public Sub Carregar_MostraTodosOsContatos()
        Assert.Equal("Cadastro de Contatos", tela.Text)
        Assert.Equal(2, linhasDaGrade())
    End Sub

    <Fact>
    Public Sub Incluir_GravaContatoERecarregaGrade()
        preencher("", "Carla", "carla@email.com")
        Assert.Equal({"Deseja incluir este Contato ?"}, clicar("btnIncluir", DialogResult.Yes))
        ' Rows(2) relies on rows coming back in the order they were inserted.
        Dim linha As DataRow = contatos().Rows(2)
        Assert.Equal("Carla", linha("nome"))
        Assert.Equal("carla@email.com", linha("email"))
        Assert.Equal(3, linhasDaGrade())
    End Sub

    <Fact>
    Public Sub Alterar_GravaNovosValoresNoCodigo()
        preencher("2", "Bruno Silva", "bs@email.com")
        clicar("btnAlterar", DialogResult.Yes)
        Dim tabela As DataTable = contatos()
        Assert.Equal("Bruno Silva", tabela.Rows(1)("nome"))
        Assert.Equal("bs@email.com", tabela.Rows(1)("email"))
        ' Checks that the update touched only the row with code 2.
        Assert.Equal("Ana", tabela.Rows(0)("nome"))
        ' Cells(1) assumes the grid shows code, name and email in that order.
        Assert.Equal("Bruno Silva", CType(controle("dgvContatos"), DataGridView).Rows(1).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub Excluir_ApagaContatoDoCodigo()
        preencher("1", "", "")
        clicar("btnExcluir", DialogResult.Yes)
        Dim tabela As DataTable = contatos()
        Assert.Equal(1, tabela.Rows.Count)
        Assert.Equal("Bruno", tabela.Rows(0)("nome"))
        Assert.Equal(1, linhasDaGrade())
    End Sub

    <Fact>
    Public Sub EntrarNaLinha_PreencheCodigoNomeEEmail()
        Dim grade As DataGridView = CType(controle("dgvContatos"), DataGridView)
        ' Entering any cell of row 1 should fill all three boxes with Bruno's data.
        grade.CurrentCell = grade.Rows(1).Cells(2)
        Assert.Equal({"2", "Bruno", "bruno@email.com"}, caixas())
    End Sub

    <Fact>
    Public Sub Limpar_EsvaziaAsCaixas()
        preencher("1", "Ana", "ana@email.com")
        clicar("btnLimpar")
        Assert.Equal({"", "", ""}, caixas())
    End Sub

    <Fact>
    Public Sub Sair_EncerraAposConfirmar()
        ' The expected text must match exactly, including the double space.
        Assert.Equal({"Deseja encerrar a aplicação  ?"}, clicar("btnSair", DialogResult.Yes))
        Assert.True(tela.IsDisposed)
    End Sub

    <Fact>
    Public Sub ValoresFaltando_MostraMensagemENadaGrava()
        ' Each button's check fails on its own missing field; Excluir needs only the code.
        preencher("", "Carla", "")
        Assert.Equal({"Informe os valores para nome e email do contato."}, clicar("btnIncluir"))
        preencher("1", "", "ana@email.com")
        Assert.Equal({"Informe os valores para Id, nome e email do contato a ser alterado"}, clicar("btnAlterar"))
        preencher("", "Ana", "ana@email.com")
        Assert.Equal({"Selecione um contato para excluir."}, clicar("btnExcluir"))
        Dim tabela As DataTable = contatos()
        Assert.Equal(2, tabela.Rows.Count)
        Assert.Equal("Ana", tabela.Rows(0)("nome"))
    End Sub

    <Fact>
    Public Sub RespostaNao_NadaMuda()
        ' With all three fields filled, every button passes its check and reaches the
        ' confirmation, where No must leave both the data and the form untouched.
        preencher("1", "Carla", "carla@email.com")
        clicar("btnIncluir", DialogResult.No)
        clicar("btnAlterar", DialogResult.No)
        clicar("btnExcluir", DialogResult.No)
        clicar("btnSair", DialogResult.No)
        Dim tabela As DataTable = contatos()
        Assert.Equal(2, tabela.Rows.Count)
        Assert.Equal("Ana", tabela.Rows(0)("nome"))
        Assert.False(tela.IsDisposed)
    End Sub

    <Fact>
    Public Sub ErroNoBanco_MostraErroEGradeMantemLinhas()
        ' With the file gone, each write should fail after the Yes; the second box is the error
        ' and is answered OK by default.
        File.Delete(banco)
        preencher("1", "Carla", "carla@email.com")
        For Each botao As String In {"btnIncluir", "btnAlterar", "btnExcluir"}
            Dim textos As List(Of String) = clicar(botao, DialogResult.Yes)
            Assert.Equal(2, textos.Count)
            Assert.StartsWith("Erro ", textos(1))
            Assert.Contains("Contatos", textos(1))
            Assert.Equal(2, linhasDaGrade())
        Next
    End Sub

End Class
