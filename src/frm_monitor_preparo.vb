' Shows a preparation monitor for unpaid comanda_b_temp items whose porta_saida matches the chosen
' monitor, and moves each item from 'Nao' to 'Pro' (started) and then to 'Sim' (finished),
' optionally printing a ticket at either step. On load, server, port and monitor are read from
' text files into combo boxes, the MySQL connection is built and the grid is filled; Timer1 then
' refills it. Clicking a grid cell runs Capturar_Produto, which copies that row into the w*
' fields. The button, F-key and print handlers all read those fields, so a row must be captured
' before any of them acts. Every method opens and closes the one shared WConexao, so none may run
' while another holds it open.
Imports MySql.Data.MySqlClient
Public Class frm_monitor_preparo
    ''' <summary>
    ''' These ADODB recordsets are opened on Conexao, not WConexao, and only the table-panel builder
    ''' below uses them.
    ''' </summary>
    Public TB As New ADODB.Recordset
    Public TBPesq As New ADODB.Recordset
    Public TBProduto As New ADODB.Recordset
    Dim SQL As String
    Dim wCodInterno As String
    ''' <summary>
    ''' These are copied from grid columns 0, 2 and 5 for the print handlers. The grid refill
    ''' declares its own local wMesa, so a timer refresh never overwrites this one.
    ''' </summary>
    Dim wMesa As String
    Dim wProduto As String
    Dim wObservacaoProduto As String
    ''' <summary>
    ''' The panel builder rebuilds its panels only when the count of open tables differs from this
    ''' value.
    ''' </summary>
    Public vQuantidadeMesaAberta As Integer
    Public vQuantidadeDeliveryAberto As Integer

    ''' <summary>
    ''' These split an absolute gap in seconds into hours, minutes and seconds for the grid's time
    ''' column.
    ''' </summary>
    Const HOURS_IN_DAY As Integer = 24
    Const MINUTES_IN_HOUR As Integer = 60
    Const SECONDS_IN_MINUTE As Integer = 60

    ''' <summary>
    ''' This holds the launch time read back from grid column 3. After finishing it is reset by
    ''' converting the string "00:00" to Date, which gives midnight with no date part.
    ''' </summary>
    Dim wHorarioLancamento As Date

    ''' <summary>
    ''' Each print assigns a new PrintDocument to these WithEvents fields, so the Handles clauses
    ''' below attach to it and Print raises their PrintPage.
    ''' </summary>
    Private WithEvents ImpComanda As Printing.PrintDocument
    Private WithEvents ImpComandaProducao As Printing.PrintDocument

    ''' <summary>
    ''' The form is sized to the whole primary screen, with the grid at 98% of that width and 85% of
    ''' that height. On a 1920x1080 screen that is CInt(1881.6) = 1882 by 918.
    ''' </summary>
    Public Sub Dimensionar()
        Dim tela = Screen.PrimaryScreen
        Me.Width = tela.Bounds.Width
        Me.Height = tela.Bounds.Height
        dbg_produtos.Width = CInt(Me.Width * 0.98)
        dbg_produtos.Height = CInt(Me.Height * 0.85)
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub frm_monitor_preparo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The file reads must come before wCaminho is built, because the server and port are taken
        ' from the combo text. WConexao must exist before the first grid fill.
        DefinirCantosArredondadosEmTodosOsPanels()
        Carregar_Servidor()
        Carregar_Porta()
        Carregar_Monitor_Preparo()
        ' Allow zero datetime lets all-zero MySQL dates be read instead of throwing.
        wCaminho = "server=" & vLocal_Acesso & ";port=" & wPort & ";database=midalin;user id=root;password=YOUR_DB_PASSWORD;allow zero datetime=true"
        WConexao = New MySqlConnection(wCaminho)
        Mostrar_Produtos_Grid()
        Dimensionar()
        dbg_produtos.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 20, FontStyle.Bold)
    End Sub
    ''' <summary>
    ''' Prints a one-page delivery ticket for the captured item. Every string is drawn at a fixed
    ''' position from the page's top-left corner, so e.MarginBounds plays no part.
    ''' </summary>
    Private Sub ImpComanda_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles ImpComanda.PrintPage
        Dim DGnota8b As System.Drawing.Font
        DGnota8b = New System.Drawing.Font("Arial", 20, FontStyle.Bold)

        Dim DGtb16n As System.Drawing.Font
        DGtb16n = New System.Drawing.Font("Arial", 10, FontStyle.Bold)

        Dim DGnota16n As System.Drawing.Font
        DGnota16n = New System.Drawing.Font("Arial", 23, FontStyle.Bold)


        Dim pointX As Single = e.MarginBounds.Left
        e.Graphics.DrawString("ENTREGAR " & wMesa, DGnota16n, Brushes.Black, 5, 37, New StringFormat())
        e.Graphics.DrawString("DATA: " & Format(Now, "dd/MM/yyyy"), DGtb16n, Brushes.Black, 5, 77, New StringFormat())
        ' HR BAIXA is the moment of printing, which is the same moment the item is marked 'Sim'.
        e.Graphics.DrawString("HR LCTO: " & Format(wHorarioLancamento, "HH:mm") & "  HR BAIXA: " & Format(Now, "HH:mm"), DGtb16n, Brushes.Black, 5, 97, New StringFormat())
        e.Graphics.DrawString(wProduto, DGtb16n, Brushes.Black, 5, 127, New StringFormat())
        e.Graphics.DrawString(wObservacaoProduto, DGtb16n, Brushes.Black, 5, 147, New StringFormat())
        Dim wLctoHora, wAgoraHora As String
        Dim wHoraLcto2, wHoraAgora2 As Date
        wLctoHora = Format(wHorarioLancamento, "yyyy-MM-dd HH:mm")
        wAgoraHora = Format(Now, "yyyy-MM-dd HH:mm")
        ' Elapsed time is taken from date and HH:mm strings, so seconds are dropped before subtracting
        ' and a count across midnight stays positive. An item launched at 12:58:50 and printed at
        ' 13:01:10 counts as 13:01 minus 12:58, which is 3 minutes.
        wHoraLcto2 = wLctoHora
        wHoraAgora2 = wAgoraHora
        e.Graphics.DrawString("Tempo Decorrido " & DateDiff(DateInterval.Minute, wHoraLcto2, wHoraAgora2) & " Minutos", DGtb16n, Brushes.Black, 5, 180, New StringFormat())
        e.Graphics.DrawString("", DGtb16n, Brushes.Black, 5, 200, New StringFormat())

        ' The ticket always fits on one page, so no further PrintPage call is requested.
        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Prints a one-page production ticket. The observation is cut into 40-character lines, and up
    ''' to four lines are drawn 20 units apart starting at y=147.
    ''' </summary>
    Private Sub ImpComandaProducao_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles ImpComandaProducao.PrintPage
        Dim DGnota8b As System.Drawing.Font
        DGnota8b = New System.Drawing.Font("Arial", 20, FontStyle.Bold)

        Dim DGtb16n As System.Drawing.Font
        DGtb16n = New System.Drawing.Font("Arial", 10, FontStyle.Bold)

        Dim DGnota16n As System.Drawing.Font
        DGnota16n = New System.Drawing.Font("Arial", 23, FontStyle.Bold)


        Dim pointX As Single = e.MarginBounds.Left
        e.Graphics.DrawString("PRODUZIR " & wMesa, DGnota16n, Brushes.Black, 4, 37, New StringFormat())
        e.Graphics.DrawString("DATA: " & Format(Now, "dd/MM/yyyy"), DGtb16n, Brushes.Black, 5, 77, New StringFormat())
        e.Graphics.DrawString("HR LCTO: " & Format(wHorarioLancamento, "HH:mm"), DGtb16n, Brushes.Black, 165, 77, New StringFormat())
        e.Graphics.DrawString(wProduto, DGtb16n, Brushes.Black, 5, 127, New StringFormat())
        ' A 95-character observation takes the third branch and prints characters 1-40, 41-80 and
        ' 81-95 at y 147, 167 and 187. For any text longer than 160 characters, only the first 160
        ' are printed.
        If Len(wObservacaoProduto) < 40 Then
            e.Graphics.DrawString(wObservacaoProduto, DGtb16n, Brushes.Black, 5, 147, New StringFormat())
            e.Graphics.DrawString("", DGtb16n, Brushes.Black, 5, 167, New StringFormat())
        Else
            If Len(wObservacaoProduto) >= 40 And Len(wObservacaoProduto) < 80 Then
                e.Graphics.DrawString(Mid(wObservacaoProduto, 1, 40), DGtb16n, Brushes.Black, 5, 147, New StringFormat())
                e.Graphics.DrawString(Mid(wObservacaoProduto, 41, 40), DGtb16n, Brushes.Black, 5, 167, New StringFormat())
                e.Graphics.DrawString("", DGtb16n, Brushes.Black, 5, 187, New StringFormat())
            Else
                If Len(wObservacaoProduto) >= 80 And Len(wObservacaoProduto) < 120 Then
                    e.Graphics.DrawString(Mid(wObservacaoProduto, 1, 40), DGtb16n, Brushes.Black, 5, 147, New StringFormat())
                    e.Graphics.DrawString(Mid(wObservacaoProduto, 41, 40), DGtb16n, Brushes.Black, 5, 167, New StringFormat())
                    e.Graphics.DrawString(Mid(wObservacaoProduto, 81, 40), DGtb16n, Brushes.Black, 5, 187, New StringFormat())
                    e.Graphics.DrawString("", DGtb16n, Brushes.Black, 5, 207, New StringFormat())
                Else
                    If Len(wObservacaoProduto) >= 120 Then
                        e.Graphics.DrawString(Mid(wObservacaoProduto, 1, 40), DGtb16n, Brushes.Black, 5, 147, New StringFormat())
                        e.Graphics.DrawString(Mid(wObservacaoProduto, 41, 40), DGtb16n, Brushes.Black, 5, 167, New StringFormat())
                        e.Graphics.DrawString(Mid(wObservacaoProduto, 81, 40), DGtb16n, Brushes.Black, 5, 187, New StringFormat())
                        e.Graphics.DrawString(Mid(wObservacaoProduto, 121, 40), DGtb16n, Brushes.Black, 5, 207, New StringFormat())
                        e.Graphics.DrawString("", DGtb16n, Brushes.Black, 5, 227, New StringFormat())
                    End If
                End If
            End If
        End If
        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' After DataSource is set, the combo's Text is its first entry. That entry becomes the global
    ''' server name used in wCaminho.
    ''' </summary>
    Private Sub Carregar_Servidor()
        cmb_servidor.DataSource = Class_ler_arquivo.lerArquivo("c:\MidaLin\empresa.txt", ",")
        vLocal_Acesso = cmb_servidor.Text
    End Sub
    Private Sub Carregar_Monitor_Preparo()
        cmb_monitor.DataSource = Class_ler_arquivo.LerMonitorPreparo("c:\MidaLin\monitor.txt", ",")
        wMonitor = cmb_monitor.Text
    End Sub
    ''' <summary>
    ''' wPort goes into the port= part of the connection string.
    ''' </summary>
    Private Sub Carregar_Porta()
        cmb_porta.DataSource = Class_ler_arquivo.LerPort("c:\MidaLin\Port.txt", ",")
        wPort = cmb_porta.Text
    End Sub
    ''' <summary>
    ''' Builds one ListView per open table in flw_mesas from the mesa and comanda_b_temp tables
    ''' through ADODB. Items still 'Nao' are listed first and tint the list red, and items in 'Pro'
    ''' are appended after them and tint it green. A table with both kinds therefore ends up green
    ''' with the 11-point font.
    ''' </summary>
    Private Sub Mostrar_Produtos_Listview()
        TB = New ADODB.Recordset
        TB.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        TB.Open("Select * from mesa where mesa_aberta = 'Sim'", Conexao, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If TB.RecordCount > 0 Then
            ' Panels are rebuilt only when the number of open tables changes. The same count with
            ' different items keeps the old panels.
            If Not TB.RecordCount = vQuantidadeMesaAberta Then
                flw_mesas.Controls.Clear()
                TB.MoveFirst()
                While Not TB.EOF
                    Dim wHoraMesa As String
                    Dim ListView1 As New ListView
                    ' The click handler uses the ListView's Name, set just below to id_mesa, to
                    ' know which table was clicked.
                    AddHandler ListView1.Click, AddressOf ListView1_Click
                    ListView1.Size = New Size(250, 268)
                    ListView1.Columns.Add("", 247, HorizontalAlignment.Left)
                    ListView1.Name = TB.Fields("id_mesa").Value
                    ListView1.BorderStyle = BorderStyle.FixedSingle
                    ListView1.View = View.List
                    ListView1.Font = New Font(New FontFamily("Arial"), 12, FontStyle.Bold)
                    ListView1.Items.Add("MESA: " & TB.Fields("id_mesa").Value & " Aberto")
                    ListView1.Items.Add(" ")
                    'Aqui eu já passo e verifico normalmente
                    TBProduto = New ADODB.Recordset
                    TBProduto.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                    ' This query filters on cmb_monitor.Text, while the grid filters on wMonitor.
                    ' Both come from the same combo on load.
                    TBProduto.Open("Select * from comanda_b_temp where id_referencia = '" & TB.Fields("id_mesa").Value & "' and pago = '" & "Nao" & "' and impresso = '" & "Nao" & "' and porta_saida = '" & cmb_monitor.Text & "'", Conexao, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                    If TBProduto.RecordCount > 0 Then
                        TBProduto.MoveFirst()
                        ListView1.Font = New Font(New FontFamily("Arial"), 12, FontStyle.Bold)
                        If TBProduto.Fields("impresso").Value = "Nao" Then
                            ListView1.ForeColor = Color.Red
                        End If
                        While Not TBProduto.EOF
                            ListView1.Items.Add(TBProduto.Fields("quantidade").Value & " - " & TBProduto.Fields("descricao_produto").Value)
                            If Not TBProduto.Fields("observacao").Value = "" Then
                                ListView1.Items.Add("    " & TBProduto.Fields("observacao").Value)
                            End If
                            wHoraMesa = TBProduto.Fields("horario_lcto").Value
                            TBProduto.MoveNext()
                        End While
                        ' A table with no pending or in-production items for this monitor never
                        ' gets its ListView added, so it does not appear.
                        If TBProduto.RecordCount > 0 Then
                            flw_mesas.Controls.Add(ListView1)
                        End If
                    End If
                    '-----------------Produtos já produzidos
                    TBProduto = New ADODB.Recordset
                    TBProduto.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                    TBProduto.Open("Select * from comanda_b_temp where id_referencia = '" & TB.Fields("id_mesa").Value & "' and pago = '" & "Nao" & "' and impresso = '" & "Pro" & "' and porta_saida = '" & cmb_monitor.Text & "'", Conexao, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                    If TBProduto.RecordCount > 0 Then
                        TBProduto.MoveFirst()
                        ListView1.Font = New Font(New FontFamily("Arial"), 11, FontStyle.Bold)
                        If TBProduto.Fields("impresso").Value = "Pro" Then
                            ListView1.ForeColor = Color.Green
                        End If
                        While Not TBProduto.EOF
                            ListView1.Items.Add(TBProduto.Fields("quantidade").Value & " - " & TBProduto.Fields("descricao_produto").Value)
                            If Not TBProduto.Fields("observacao").Value = "" Then
                                ListView1.Items.Add("    " & TBProduto.Fields("observacao").Value)
                            End If
                            wHoraMesa = TBProduto.Fields("horario_lcto").Value
                            TBProduto.MoveNext()
                        End While
                        If TBProduto.RecordCount > 0 Then
                            flw_mesas.Controls.Add(ListView1)
                        End If
                    End If
                    ' Clearing the local reference leaves the control in flw_mesas. Each pass of
                    ' the loop creates a new ListView.
                    ListView1 = Nothing
                    TB.MoveNext()

                End While
            End If
        End If
    End Sub
    ''' <summary>
    ''' This copies only the table id into txt_referencia and enables Finalizar. The update methods
    ''' act on wCodInterno, which is set only by Capturar_Produto.
    ''' </summary>
    Private Sub ListView1_Click(sender As Object, e As EventArgs)
        Dim listaMesa = DirectCast(sender, ListView)
        txt_referencia.Text = listaMesa.Name
        bt_finalizar.Enabled = True
    End Sub
    Private Sub bt_finalizar_Click(sender As Object, e As EventArgs) Handles bt_finalizar.Click, Button2.Click

        Finalizar_Producao()
    End Sub
    ''' <summary>
    ''' Setting impresso to 'Sim' drops the row from the grid, which shows only rows whose impresso
    ''' is not 'Sim'. All captured fields are then cleared, so another action does nothing to the
    ''' finished item until a new row is captured.
    ''' </summary>
    Private Sub Finalizar_Producao()
        Dim Atualizar_Status As Integer = 0
        WConexao.Open()
        SQL = "update comanda_b_temp set impresso = '" & "Sim" & "' where id_interno = @id_interno"
        WComando = New MySqlCommand(SQL, WConexao)
        WComando.Parameters.AddWithValue("@id_interno", wCodInterno)
        ' ExecuteNonQuery returns the number of rows changed, which is 0 when wCodInterno matches
        ' no id_interno.
        Atualizar_Status = WComando.ExecuteNonQuery()
        WConexao.Close()
        txt_referencia.Text = ""
        Mostrar_Produtos_Grid()
        wProduto = ""
        wMesa = ""
        lbl_informe.Text = ""
        wHorarioLancamento = "00:00"
        wObservacaoProduto = ""
        wCodInterno = ""
    End Sub

    Private Sub bt_produzir_Click(sender As Object, e As EventArgs) Handles bt_produzir.Click
        Iniciar_Producao()
    End Sub
    ''' <summary>
    ''' Marks the captured item 'Pro'. It stays in the grid in orange, and its fields are kept so
    ''' that a later F3/F4 finishes the same item.
    ''' </summary>
    Public Sub Iniciar_Producao()
        Dim Atualizar_Status As Integer = 0
        WConexao.Open()
        SQL = "update comanda_b_temp set impresso = '" & "Pro" & "' where id_interno = @id_interno"
        WComando = New MySqlCommand(SQL, WConexao)
        WComando.Parameters.AddWithValue("@id_interno", wCodInterno)
        Atualizar_Status = WComando.ExecuteNonQuery()
        WConexao.Close()
        bt_finalizar.Enabled = True
        txt_referencia.Text = ""
        Mostrar_Produtos_Grid()
    End Sub
    ''' <summary>
    ''' Does the same as Iniciar_Producao, then prints a production ticket. A non-empty lbl_informe
    ''' means a row was captured and not yet finished, which is when the w* fields hold an item.
    ''' </summary>
    Public Sub Iniciar_Producao_Imprimir()
        Dim Atualizar_Status As Integer = 0
        WConexao.Open()
        SQL = "update comanda_b_temp set impresso = '" & "Pro" & "' where id_interno = @id_interno"
        WComando = New MySqlCommand(SQL, WConexao)
        WComando.Parameters.AddWithValue("@id_interno", wCodInterno)
        Atualizar_Status = WComando.ExecuteNonQuery()
        WConexao.Close()
        bt_finalizar.Enabled = True
        txt_referencia.Text = ""
        If lbl_informe.Text <> "" Then
            ImpComandaProducao = New System.Drawing.Printing.PrintDocument
            ImpComandaProducao.Print()
        End If
        Mostrar_Produtos_Grid()
    End Sub

    ''' <summary>
    ''' Each tick rebuilds every grid row, which updates the countdown column and colours. The
    ''' captured w* fields are not touched.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Mostrar_Produtos_Grid()
    End Sub

    ''' <summary>
    ''' Fills dbg_produtos with one row per pending or in-production item for this monitor, then
    ''' colours each row. Capturar_Produto and the colour loop read cells by these column positions:
    ''' 0 mesa, 1 quantity, 2 description, 3 launch time, 4 time text, 5 observation, 6 id_interno,
    ''' 7 id_produto, 8 preparation minutes, 9 impresso.
    ''' </summary>
    Private Sub Mostrar_Produtos_Grid()
        dbg_produtos.Rows.Clear()
        ' Set before rows are added, since RowTemplate applies only to rows created afterwards.
        dbg_produtos.RowTemplate.Height = 70
        ' WConexao is shared by every method here and must be closed when this runs, since opening
        ' an open MySqlConnection throws. The reader is closed before the connection, and the Finally
        ' closes the connection, with its reader, also when a row cannot be read.
        WConexao.Open()
        Try
            ' The join with produto brings in tempo_de_preparo, and ordering by id_referencia
            ' keeps each table's items together.
            SQL = "select comanda_b_temp.id_referencia, comanda_b_temp.quantidade, comanda_b_temp.descricao_produto,comanda_b_temp.horario_lcto,comanda_b_temp.observacao, comanda_b_temp.id_interno, comanda_b_temp.id_produto, produto.tempo_de_preparo, comanda_b_temp.impresso from comanda_b_temp, produto where comanda_b_temp.impresso <> '" & "Sim" & "' and comanda_b_temp.porta_saida = @porta_saida and comanda_b_temp.pago = '" & "Nao" & "' and comanda_b_temp.id_produto = produto.id_produto order by comanda_b_temp.id_referencia"
            Dim cmdProdutos As New MySqlCommand(SQL, WConexao)
            cmdProdutos.Parameters.AddWithValue("@porta_saida", wMonitor)
            Dim drProdutos As MySqlDataReader = cmdProdutos.ExecuteReader
            While drProdutos.Read
                Dim wMesa As String = drProdutos.GetString(0)
                Dim wQuantidade As Double = CDbl(drProdutos.GetDecimal(1))
                Dim wDescricao_produto As String = drProdutos.GetString(2)
                ' The launch time is read as text and converted to Date by VB's culture-dependent
                ' conversion.
                Dim whorario_lcto As Date = drProdutos.GetString(3)
                Dim wobservacao As String = drProdutos.GetString(4)
                Dim wID_Interno As Integer = drProdutos.GetString(5)
                Dim wId_produto As String = drProdutos.GetString(6)
                Dim wTempoPreparo As Integer = drProdutos.GetString(7)
                Dim wImpresso As String = drProdutos.GetString(8)
                ' The deadline is the launch time plus produto.tempo_de_preparo in minutes, e.g.
                ' 12:40:00 plus 25 gives 13:05:00. It and the current time are compared as full
                ' dates, so a deadline after midnight is not taken for one earlier in the day.
                Dim wTempoTeste As Date = whorario_lcto.AddMinutes(wTempoPreparo)
                Dim wDifSeg As Integer
                ' The gap in seconds is positive while time remains and negative once overdue.
                ' Taking the absolute value makes the column show time left or time overdue, and
                ' the row colour tells which.
                wDifSeg = (wTempoTeste - Now).TotalSeconds  'para capturar o tempo total em segundos
                If wDifSeg < 0 Then
                    wDifSeg = wDifSeg * -1
                End If
                Dim TotalSeconds As Long = 0
                Dim TotalMinutes As Long = 0
                Dim TotalHours As Long = 0

                Dim seconds As Integer = 0
                Dim minutes As Integer = 0
                Dim hours As Integer = 0
                TotalSeconds = wDifSeg
                ' Example: a deadline of 13:05:00 at 12:41:30 is 1410 s, giving 30 seconds, 23
                ' minutes and 0 hours, and the code below builds "23:30".
                seconds = TotalSeconds Mod SECONDS_IN_MINUTE
                '***************************************************************************
                ' How many minutes in this number of seconds (complete minutes)
                '***************************************************************************
                TotalMinutes = TotalSeconds \ SECONDS_IN_MINUTE
                minutes = TotalMinutes Mod MINUTES_IN_HOUR
                '***************************************************************************
                ' How many hours in this number of minutes (complete hours)
                '***************************************************************************
                TotalHours = TotalMinutes \ MINUTES_IN_HOUR
                ' Hours wrap at 24, so a gap of 90000 s shows as "1:00:00".
                hours = TotalHours Mod HOURS_IN_DAY
                Dim wTempoRestante As String
                ' After the absolute value above, the gap is 0 or more. This branch therefore
                ' handles every non-zero gap.
                If wDifSeg > 0 Then 'Se o Tempo que falta for positivo
                    If hours > 0 Then
                        wTempoRestante = hours & ":"
                    Else
                        wTempoRestante = Nothing
                    End If
                    ' Minutes and seconds are padded to two digits, so 5 becomes "05" and 0
                    ' becomes "00". Hours are shown only when above zero.
                    If minutes > 0 And minutes < 10 Then
                        wTempoRestante = wTempoRestante & "0" & minutes & ":"
                    Else
                        If Not minutes < 10 Then
                            wTempoRestante = wTempoRestante & minutes & ":"
                        Else
                            If minutes = 0 Then
                                wTempoRestante = wTempoRestante & "00" & ":"
                            End If
                        End If
                    End If
                    If seconds > 0 And seconds < 10 Then
                        wTempoRestante = wTempoRestante & "0" & seconds
                    Else
                        If Not seconds < 10 Then
                            wTempoRestante = wTempoRestante & seconds
                        Else
                            If seconds = 0 Then
                                wTempoRestante = wTempoRestante & "00"
                            End If
                        End If
                    End If
                Else 'Tempo de Preparo Positivo
                    If hours > 0 Then
                        wTempoRestante = hours & ":"
                    Else
                        wTempoRestante = Nothing
                    End If
                    If minutes < -10 Then
                        wTempoRestante = wTempoRestante & "0" & minutes & ":"
                    Else
                        If Not minutes < -10 Then
                            wTempoRestante = wTempoRestante & minutes & ":"
                        Else
                            If minutes = 0 Then
                                wTempoRestante = wTempoRestante & "00" & ":"
                            End If
                        End If
                    End If
                    If seconds > 0 And seconds < -10 Then
                        wTempoRestante = wTempoRestante & "0" & seconds
                    Else
                        If Not seconds < -10 Then
                            wTempoRestante = wTempoRestante & seconds
                        Else
                            If seconds = 0 Then
                                wTempoRestante = "00"
                            End If
                        End If
                    End If
                End If
                ' Every value is turned into text here. The colour loop parses cell 3 back to a
                ' Date and cell 8 back to minutes, so both must stay parseable under the same
                ' culture.
                Dim row2 As String() = New String() {wMesa, wQuantidade, wDescricao_produto, whorario_lcto, wTempoRestante, wobservacao, wID_Interno, wId_produto, wTempoPreparo, wImpresso}
                dbg_produtos.Rows.Add(row2)
            End While
            ' The reader is closed before the connection. The Finally block still closes the
            ' connection if a row throws while being read.
            drProdutos.Close()
        Finally
            WConexao.Close()
        End Try
        ' Colour rules run in order, and a later rule overrides an earlier one. 'Nao' is blue text
        ' and 'Pro' is orange text, both on white. Any overdue row switches to red text. An
        ' overdue 'Nao' row becomes white on red, while an overdue 'Pro' row stays red on white.
        Dim wContador As Integer
        For wContador = 0 To dbg_produtos.RowCount - 1
            ' A first cell that is Nothing or empty compares equal to "" and is skipped, so such
            ' rows keep default colours.
            If dbg_produtos.Rows(wContador).Cells(0).Value <> "" Then
                Dim wImpresso As String = dbg_produtos.Rows(wContador).Cells(9).Value
                Dim wMensagemTemp As String = dbg_produtos.Rows(wContador).Cells(4).Value
                Dim whorario_lcto As Date = dbg_produtos.Rows(wContador).Cells(3).Value
                Dim wTempoTeste As Date = whorario_lcto.AddMinutes(dbg_produtos.Rows(wContador).Cells(8).Value)
                Dim wHoraAtual As Date = Now
                If wImpresso = "Nao" Then
                    dbg_produtos.Rows(wContador).DefaultCellStyle.BackColor = Color.White
                    dbg_produtos.Rows(wContador).DefaultCellStyle.ForeColor = Color.Blue
                End If
                If wImpresso = "Pro" Then
                    dbg_produtos.Rows(wContador).DefaultCellStyle.BackColor = Color.White
                    dbg_produtos.Rows(wContador).DefaultCellStyle.ForeColor = Color.Orange
                End If
                If wHoraAtual > wTempoTeste Then
                    dbg_produtos.Rows(wContador).DefaultCellStyle.BackColor = Color.White
                    dbg_produtos.Rows(wContador).DefaultCellStyle.ForeColor = Color.Red
                End If
                If wImpresso = "Nao" And wHoraAtual > wTempoTeste Then
                    dbg_produtos.Rows(wContador).DefaultCellStyle.BackColor = Color.Red
                    dbg_produtos.Rows(wContador).DefaultCellStyle.ForeColor = Color.White
                End If
            End If
        Next
    End Sub

    Private Sub pct_sair_Click(sender As Object, e As EventArgs) Handles pct_sair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Capturar_Produto reads CurrentRow, which the click has already moved to the clicked row, not
    ''' e.RowIndex.
    ''' </summary>
    Private Sub dbg_produtos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbg_produtos.CellContentClick
        Capturar_Produto()
    End Sub

    Private Sub bt_finalizar_e_imprimir_Click(sender As Object, e As EventArgs) Handles bt_finalizar_e_imprimir.Click, Button3.Click
        Finalizar_Producao_Imprimir()
    End Sub
    ''' <summary>
    ''' Marks the item 'Sim', refreshes and prints the delivery ticket before clearing the fields.
    ''' ImpComanda_PrintPage reads wMesa, wProduto, wHorarioLancamento and wObservacaoProduto, so
    ''' clearing them first would print a blank ticket.
    ''' </summary>
    Private Sub Finalizar_Producao_Imprimir()
        Dim Atualizar_Status As Integer = 0
        WConexao.Open()
        SQL = "update comanda_b_temp set impresso = '" & "Sim" & "' where id_interno = @id_interno"
        WComando = New MySqlCommand(SQL, WConexao)
        WComando.Parameters.AddWithValue("@id_interno", wCodInterno)
        Atualizar_Status = WComando.ExecuteNonQuery()
        WConexao.Close()
        txt_referencia.Text = ""
        Mostrar_Produtos_Grid()
        If lbl_informe.Text <> "" Then
            ImpComanda = New System.Drawing.Printing.PrintDocument
            ImpComanda.Print()
        End If
        wProduto = ""
        wMesa = ""
        lbl_informe.Text = ""
        wHorarioLancamento = "00:00"
        wObservacaoProduto = ""
        wCodInterno = ""
    End Sub
    ''' <summary>
    ''' Copies the current grid row into the fields that the update and print methods use. For
    ''' quantity 2, description PIZZA and table 5, lbl_informe becomes "2-PIZZA- Mesa 5", and its
    ''' non-empty text is what allows printing.
    ''' </summary>
    Private Sub Capturar_Produto()
        wCodInterno = CStr(dbg_produtos.Item(6, dbg_produtos.CurrentRow.Index).Value)
        lbl_informe.Text = dbg_produtos.Item(1, dbg_produtos.CurrentRow.Index).Value & "-" & dbg_produtos.Item(2, dbg_produtos.CurrentRow.Index).Value & "- Mesa " & dbg_produtos.Item(0, dbg_produtos.CurrentRow.Index).Value
        wMesa = dbg_produtos.Item(0, dbg_produtos.CurrentRow.Index).Value
        wProduto = dbg_produtos.Item(2, dbg_produtos.CurrentRow.Index).Value
        wHorarioLancamento = dbg_produtos.Item(3, dbg_produtos.CurrentRow.Index).Value
        wObservacaoProduto = dbg_produtos.Item(5, dbg_produtos.CurrentRow.Index).Value
    End Sub

    ''' <summary>
    ''' Plays the alert once for each listed row that is not 'Pro', so it keeps sounding while any
    ''' 'Nao' item is waiting. Audio.Play's default background mode returns at once, so the loop
    ''' does not wait for each sound to finish.
    ''' </summary>
    Private Sub timer_som_Tick(sender As Object, e As EventArgs) Handles timer_som.Tick
        Dim wContador As Integer
        For wContador = 0 To dbg_produtos.RowCount - 1
            If dbg_produtos.Rows(wContador).Cells(0).Value <> "" Then
                Dim wImpresso As String = dbg_produtos.Rows(wContador).Cells(9).Value
                If Not wImpresso = "Pro" Then
                    My.Computer.Audio.Play("c:\MidaLin\som_monitor.wav")
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' F1 to F4 run the same four actions as the buttons, in the order start, start and print,
    ''' finish, finish and print. Escape closes the form.
    ''' </summary>
    Private Sub frm_monitor_preparo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then 'Produzir
            Iniciar_Producao()
        ElseIf e.KeyCode = Keys.F2 Then 'Produzir_e_imprimir
            Iniciar_Producao_Imprimir()
        ElseIf e.KeyCode = Keys.F3 Then 'Finalizar
            Finalizar_Producao()
        ElseIf e.KeyCode = Keys.F4 Then 'Finalizar_e_imprimir
            Finalizar_Producao_Imprimir()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub bt_produzir_imprimir_Click(sender As Object, e As EventArgs) Handles bt_produzir_imprimir.Click, Button1.Click
        Iniciar_Producao_Imprimir()
    End Sub
    ''' <summary>
    ''' Clips the panel to a rounded rectangle. The four corner arcs are added clockwise from the
    ''' top-left, and CloseFigure joins them with straight edges. For radius 25 on a 300x100 panel,
    ''' the 50x50 corner boxes sit at (0,0), (250,0), (250,50) and (0,50). The Region is computed
    ''' from the current size, so it does not follow a later resize.
    ''' </summary>
    Private Sub DefinirCantosArredondados(panel As Panel, cornerRadius As Integer)
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        Dim topLeft As New Rectangle(0, 0, cornerRadius * 2, cornerRadius * 2)
        Dim topRight As New Rectangle(panel.Width - cornerRadius * 2, 0, cornerRadius * 2, cornerRadius * 2)
        Dim bottomLeft As New Rectangle(0, panel.Height - cornerRadius * 2, cornerRadius * 2, cornerRadius * 2)
        Dim bottomRight As New Rectangle(panel.Width - cornerRadius * 2, panel.Height - cornerRadius * 2, cornerRadius * 2, cornerRadius * 2)

        gp.AddArc(topLeft, 180, 90)
        gp.AddArc(topRight, 270, 90)
        gp.AddArc(bottomRight, 0, 90)
        gp.AddArc(bottomLeft, 90, 90)
        gp.CloseFigure()

        Dim brush As New SolidBrush(Color.LightGray)

        panel.Region = New Region(gp)
    End Sub
    ''' <summary>
    ''' Only panels placed directly on the form are rounded. Panels nested inside other containers
    ''' are not in Me.Controls and keep square corners.
    ''' </summary>
    Private Sub DefinirCantosArredondadosEmTodosOsPanels()
        Dim cornerRadius = 25

        For Each ctrl As Control In Controls
            If TypeOf ctrl Is Panel Then
                DefinirCantosArredondados(CType(ctrl, Panel), cornerRadius)
            End If
        Next
    End Sub


End Class
