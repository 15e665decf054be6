Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The monitor's jobs through frm_monitor_preparo, with the settings in c:\MidaLin, the midalin
''' database of db/schema.sql and the cups-pdf printer that scripts/run test starts.
''' </summary>
Public Class MonitorTests
    Implements IDisposable

    Private form As frm_monitor_preparo

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. It clears the
    ''' orders table and resets the products, so no test sees another's rows.
    ''' </summary>
    Public Sub New()
        ' The program runs from the project's root, where c:\MidaLin is ./c:/MidaLin (MONO_IOMAP=all).
        Environment.CurrentDirectory = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../..")
        ' The second value of each product is the number of minutes the tests treat as the item's
        ' deadline. For example, a P63 item placed 55 s ago shows 62:05 left, that is 1:02:05.
        Sql("delete from comanda_b_temp; delete from produto; insert into produto values ('P0', 0), ('P15', 15), ('P63', 63)")
    End Sub

    ''' <summary>
    ''' Runs after each test and closes a form that is still open. The check skips a form the test
    ''' already closed, as the Escape test does.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Close()
    End Sub

    <Fact>
    Public Sub Start_lists_the_stations_pending_items_by_table()
        ' Of these five rows, only the unpaid, unfinished COZINHA items are expected in the grid.
        ' The paid row, the "Sim" row and the BAR row are left out.
        Pedido("2", "X-BURGER", "P15", Now, "sem cebola")
        Pedido("1", "BATATA", "P15", Now, quantidade:=2)
        Pedido("1", "PAGO", "P15", Now, pago:="Sim")
        Pedido("1", "FEITO", "P15", Now, impresso:="Sim")
        Pedido("1", "SUCO", "P15", Now, porta:="BAR")
        Abrir()
        ' Table 1 is expected before table 2 even though it was inserted later. Cells 0, 1, 2 and
        ' 5 hold table, quantity, product and observation.
        Assert.Equal({"1|2|BATATA|", "2|1|X-BURGER|sem cebola"}, Linhas().Select(Function(l) $"{l.Cells(0).Value}|{l.Cells(1).Value}|{l.Cells(2).Value}|{l.Cells(5).Value}"))
        Dim tela = Screen.PrimaryScreen.Bounds
        ' The grid takes 98% of the primary screen's width and 85% of its height, rounded by CInt.
        Assert.Equal(New Size(CInt(tela.Width * 0.98), CInt(tela.Height * 0.85)), Grade().Size)
    End Sub

    <Fact>
    Public Sub Timer_tick_brings_in_a_new_order()
        Abrir()
        Assert.Empty(Linhas())
        Pedido("5", "PIZZA", "P15", Now)
        ' Pumps the message loop for up to 15 s, so the form's own refresh can run on this thread
        ' and pick up the order.
        Dim limite = Now.AddSeconds(15)
        While Linhas().Count = 0 AndAlso Now < limite
            Application.DoEvents()
        End While
        Assert.Equal("PIZZA", Linhas().Single().Cells(2).Value)
        ' A row that cannot be read fails that refresh only: the next one opens the connection again.
        Dim suco = Pedido("6", "SUCO", "P15", Now)
        ' A zero date cannot be read back, so the F3 refresh fails. The exception surfaces as
        ' TargetInvocationException because Chamar calls through reflection.
        Sql("update comanda_b_temp set horario_lcto = '0000-00-00' where id_interno = @p0", suco)
        Assert.Throws(Of TargetInvocationException)(Sub() Tecla(Keys.F3))
        Sql("update comanda_b_temp set horario_lcto = now() where id_interno = @p0", suco)
        Tecla(Keys.F3)
        Assert.Equal(2, Linhas().Count)
    End Sub

    <Fact>
    Public Sub Clicking_an_item_shows_it_in_the_banner()
        Pedido("3", "BATATA", "P15", Now, quantidade:=2)
        Abrir()
        Selecionar(0)
        ' The banner reads quantity, product, then "Mesa" and the table: 2, BATATA, 3.
        Assert.Equal("2-BATATA- Mesa 3", Controle(Of Label)("lbl_informe").Text)
    End Sub

    <Fact>
    Public Sub F1_puts_the_item_in_production()
        Dim id = Pedido("3", "BATATA", "P15", Now)
        Abrir()
        Selecionar(0)
        Tecla(Keys.F1)
        ' F1 marks the item "Pro" and paints its row orange.
        Assert.Equal("Pro", Impresso(id))
        Assert.Equal(Color.Orange, Linhas().Single().DefaultCellStyle.ForeColor)
    End Sub

    <Fact>
    Public Sub F2_prints_a_production_ticket_for_the_captured_item_only()
        Dim observacao = "sem cebola, sem tomate, bem passado e com queijo"
        Dim id = Pedido("7", "X-BURGER", "P15", Now, observacao)
        Dim antes = Pdfs()
        Abrir()
        ' F2 comes before the selection, and Button1 prints only the item selected afterwards:
        ' Single expects exactly one ticket.
        Tecla(Keys.F2)
        Selecionar(0)
        Controle(Of Button)("Button1").PerformClick()
        Assert.Equal("Pro", Impresso(id))
        Dim ticket = Tickets(antes).Single()
        Assert.Contains("PRODUZIR 7", ticket)
        Assert.Contains("X-BURGER", ticket)
        ' The 47-character observation breaks after 40 characters, so the remaining 7 appear on a
        ' line of their own.
        Assert.Contains(observacao.Substring(0, 40) & vbLf, ticket)
        Assert.Contains(vbLf & observacao.Substring(40) & vbLf, ticket)
    End Sub

    <Fact>
    Public Sub F3_finishes_the_item()
        Dim id = Pedido("3", "BATATA", "P15", Now)
        Abrir()
        Selecionar(0)
        Tecla(Keys.F3)
        ' The F1 after F3 leaves "Sim" in place, because the finished item has left the grid. The
        ' banner is cleared as well.
        Tecla(Keys.F1)
        Assert.Equal("Sim", Impresso(id))
        Assert.Empty(Linhas())
        Assert.Equal("", Controle(Of Label)("lbl_informe").Text)
    End Sub

    <Fact>
    Public Sub F4_finishes_the_item_and_prints_the_hand_over_ticket()
        ' Placed one day and five minutes ago, that is 1445 minutes. The pattern also accepts 1446
        ' in case a minute turns during the test.
        Dim id = Pedido("4", "PUDIM", "P15", Now.AddDays(-1).AddMinutes(-5))
        Dim antes = Pdfs()
        Abrir()
        Selecionar(0)
        Tecla(Keys.F4)
        Tecla(Keys.F2)
        Assert.Equal("Sim", Impresso(id))
        Dim ticket = Tickets(antes).Single()
        Assert.Contains("ENTREGAR 4", ticket)
        Assert.Contains("PUDIM", ticket)
        ' Only one ticket is expected, so the F2 after F4 prints nothing more.
        Assert.Matches("Tempo Decorrido 144[56] Minutos", ticket)
    End Sub

    <Fact>
    Public Sub Escape_and_the_exit_picture_close_the_form()
        Abrir()
        Tecla(Keys.Escape)
        Assert.True(form.IsDisposed)
        Abrir()
        ' OnClick is protected, so it is raised through reflection, just as a real click would
        ' raise it.
        Chamar(Controle(Of PictureBox)("pct_sair"), "OnClick", EventArgs.Empty)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Time_left_and_row_colours_follow_the_deadline()
        Pedido("1", "A", "P15", Now.AddSeconds(-30))
        Pedido("2", "B", "P63", Now.AddSeconds(-55))
        Pedido("3", "C", "P15", Now, impresso:="Pro")
        Pedido("4", "D", "P0", Now.AddSeconds(-30), impresso:="Pro")
        Pedido("5", "E", "P0", Now.AddSeconds(-30))
        Pedido("6", "F", "P15", Now.AddDays(-1).AddMinutes(1))
        Abrir()
        Dim lista = Linhas()
        ' P15 placed 30 s ago leaves about 14:30. The pattern allows the clock to advance up to
        ' two seconds before the grid fills.
        Assert.Matches("^14:(30|29|28)$", lista(0).Cells(4).Value)
        Assert.Matches("^1:02:0[543]$", lista(1).Cells(4).Value)
        Dim cores = lista.Select(Function(l) (l.DefaultCellStyle.ForeColor, l.DefaultCellStyle.BackColor))
        ' A row still in time is blue on white, and "Pro" is orange. Past the deadline, a "Pro"
        ' row is red on white and any other row is white on red, including the P15 row placed
        ' nearly a day ago.
        Assert.Equal({(Color.Blue, Color.White), (Color.Blue, Color.White), (Color.Orange, Color.White), (Color.Red, Color.White), (Color.White, Color.Red), (Color.White, Color.Red)}, cores)
    End Sub

    Private Sub Abrir()
        form = New frm_monitor_preparo
        form.Show()
        ' Lets the form finish loading and fill its grid before the test reads it.
        Application.DoEvents()
    End Sub

    Private Function Controle(Of T As Control)(nome As String) As T
        ' Searches nested controls too. Single fails if the name is missing or appears twice.
        Return CType(form.Controls.Find(nome, True).Single(), T)
    End Function

    Private Function Grade() As DataGridView
        Return Controle(Of DataGridView)("dbg_produtos")
    End Function

    Private Function Linhas() As List(Of DataGridViewRow)
        ' Drops the grid's blank new-row line, so only data rows are counted.
        Return Grade().Rows.Cast(Of DataGridViewRow).Where(Function(l) Not l.IsNewRow).ToList()
    End Function

    Private Sub Selecionar(linha As Integer)
        ' Sets the current cell and also raises the content click on column 2. The form may read
        ' either one.
        Grade().CurrentCell = Grade().Rows(linha).Cells(2)
        Chamar(Grade(), "OnCellContentClick", New DataGridViewCellEventArgs(2, linha))
    End Sub

    Private Sub Tecla(tecla As Keys)
        Chamar(form, "OnKeyDown", New KeyEventArgs(tecla))
    End Sub

    Private Shared Sub Chamar(alvo As Control, metodo As String, argumentos As EventArgs)
        ' Invokes the protected On* handler of the control's own type. Any exception from the
        ' handler comes back wrapped in TargetInvocationException.
        alvo.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(alvo, {argumentos})
    End Sub

    Private Shared Function Conectar() As MySqlConnection
        ' Takes the first value of the same Port.txt the program reads, so the tests reach the
        ' program's database.
        Dim porta = Class_ler_arquivo.LerPort("c:\MidaLin\Port.txt", ",")(0)
        Dim conexao As New MySqlConnection("server=127.0.0.1;port=" & porta & ";database=midalin;user id=root;password=YOUR_DB_PASSWORD")
        conexao.Open()
        Return conexao
    End Function

    Private Shared Function Sql(comando As String, ParamArray valores() As Object) As Object
        Using conexao = Conectar(), cmd As New MySqlCommand(comando, conexao)
            For i = 0 To valores.Length - 1
                ' Values bind by position to @p0, @p1 and so on.
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            ' Returns the first column of the first row of the first result set. For Pedido, the
            ' insert yields no rows, so the result comes from last_insert_id().
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Pedido(mesa As String, produto As String, idProduto As String, lancado As Date, Optional observacao As String = "",
                                   Optional quantidade As Integer = 1, Optional impresso As String = "Nao", Optional porta As String = "COZINHA", Optional pago As String = "Nao") As Integer
        Return Sql("insert into comanda_b_temp (id_referencia, quantidade, descricao_produto, horario_lcto, observacao, id_produto, impresso, porta_saida, pago) " &
                   "values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8); select last_insert_id()", mesa, quantidade, produto, lancado, observacao, idProduto, impresso, porta, pago)
    End Function

    Private Shared Function Impresso(id As Integer) As String
        Return Sql("select impresso from comanda_b_temp where id_interno = @p0", id)
    End Function

    ''' <summary>
    ''' The folder where the cups-pdf printer writes its files under HOME.
    ''' </summary>
    Private Shared ReadOnly pastaPdf As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    Private Shared Function Pdfs() As String()
        ' Returns no files while the printer has not yet created the folder.
        Return If(IO.Directory.Exists(pastaPdf), IO.Directory.GetFiles(pastaPdf, "*.pdf"), {})
    End Function

    ''' <summary>The text of the tickets that the printer wrote since antes, once they stop coming.</summary>
    Private Shared Function Tickets(antes As String()) As String()
        Dim novos As String() = {}
        Dim limite = Now.AddSeconds(60)
        Do
            ' Checks every 3 s and stops once two checks in a row see the same number of new
            ' files, at least one. For example, one file at 3 s and still one at 6 s gives one
            ' ticket. If no file appears within 60 s, nothing is returned.
            Threading.Thread.Sleep(3000)
            Dim agora = Pdfs().Except(antes).ToArray()
            If agora.Length > 0 AndAlso agora.Length = novos.Length Then Exit Do
            novos = agora
        Loop While Now < limite
        Return novos.Select(Function(pdf) Texto(pdf)).ToArray()
    End Function

    Private Shared Function Texto(pdf As String) As String
        ' The "-" argument makes pdftotext write the text to standard output, which is read here.
        Using processo = Process.Start(New ProcessStartInfo("pdftotext", $"""{pdf}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return processo.StandardOutput.ReadToEnd()
        End Using
    End Function
End Class
