Imports Modulos

''' <summary>O que o código espera dos recordsets e da conexão, pelos Consultar e Executar de Modulos.</summary>
<Collection("MelreLia")>
Public Class AdodbTestes

    ''' <summary>
    ''' The shared collection fixture; its Esquema names the test company's schema, which Criar uses
    ''' to qualify every table it builds.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    ''' <summary>
    ''' Builds a temporary table through the program's own connection and fills three rows: id 1 has
    ''' a NULL nome, a full DATETIME and flag 2; ids 2 and 3 have flags 1 and 0. The return value is
    ''' the backquoted schema.table name. A temporary table exists only in the session that created
    ''' it, so every later Consultar on it depends on running in that same session.
    ''' </summary>
    Private Function Criar(tabela As String) As String
        Dim nome = "`" & amb.Esquema & "`.`" & tabela & "`"
        Assert.True(classMySQL.Executar("CREATE TEMPORARY TABLE " & nome & " (`id` INT PRIMARY KEY, `nome` VARCHAR(20) NULL, " &
                                        "`quando` DATETIME NULL, `flag` TINYINT NULL) ENGINE=InnoDB", True, True, 0))
        Assert.True(classMySQL.Executar("INSERT INTO " & nome & " VALUES (1, NULL, '2024-05-06 07:08:09', 2), " &
                                        "(2, 'b', NULL, 1), (3, 'c', NULL, 0)", True, True, 0))
        Return nome
    End Function

    <Fact>
    Public Sub CamposVoltamComoDBNullDataENumero()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim tabela = Criar("adodb_campos")
                          Dim rs As New ADODB.Recordset
                          Assert.True(classMySQL.Consultar("SELECT * FROM " & tabela & " WHERE `id` = 1", rs, True, True))
                          ' The column was created as nome but is read here as NOME, so the test
                          ' expects field lookup by name to ignore case.
                          Assert.True(IsDBNull(rs.Fields("NOME").Value))
                          ' A DATETIME column must come back typed as DateTime, carrying all six
                          ' parts of the stored value.
                          Assert.Equal(New DateTime(2024, 5, 6, 7, 8, 9), Assert.IsType(Of DateTime)(rs.Fields("quando").Value))
                          Dim flag = rs.Fields("flag").Value
                          ' A TINYINT holding 2 must not be turned into Boolean, because that
                          ' would lose the value; CInt then gives back 2.
                          Assert.False(TypeOf flag Is Boolean)
                          Assert.Equal(2, CInt(flag))
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub RecordsetSeRepercorreEAConexaoEUmaSoSessao()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim tabela = Criar("adodb_sessao")
                          Dim rs As New ADODB.Recordset
                          Assert.True(classMySQL.Consultar("SELECT `id` FROM " & tabela & " ORDER BY `id`", rs, True, True))
                          ' The count must already be known as 3 straight after opening, before
                          ' any move.
                          Assert.Equal(3, rs.RecordCount)
                          ' The first pass walks to EOF and MoveFirst rewinds, so the second pass
                          ' must read the same 1, 2, 3.
                          For volta = 1 To 2
                              Dim ids As New List(Of Integer)
                              While Not rs.EOF
                                  ids.Add(rs.Fields("id").Value)
                                  Dim rs2 As New ADODB.Recordset
                                  ' A second query runs while rs is still open. For id 2, the rows
                                  ' with id <= 2 number 2, which equals the ids gathered so far,
                                  ' and rs must then go on moving normally.
                                  Assert.True(classMySQL.Consultar("SELECT COUNT(*) FROM " & tabela & " WHERE `id` <= " & rs.Fields("id").Value, rs2, True, True))
                                  Assert.Equal(ids.Count, CInt(rs2.Fields(0).Value))
                                  rs.MoveNext()
                              End While
                              Assert.Equal({1, 2, 3}, ids)
                              rs.MoveFirst()
                          Next

                          ' The SELECT sees the uncommitted row 4, and after ROLLBACK the count
                          ' drops back to 3. Both only hold if Executar and Consultar share one
                          ' session and one transaction.
                          Assert.True(classMySQL.Executar("START TRANSACTION", True, True, 0))
                          Assert.True(classMySQL.Executar("INSERT INTO " & tabela & " (`id`) VALUES (4)", True, True, 0))
                          Dim dentro As New ADODB.Recordset
                          Assert.True(classMySQL.Consultar("SELECT `id` FROM " & tabela, dentro, True, True))
                          Assert.Equal(4, dentro.RecordCount)
                          Assert.True(classMySQL.Executar("ROLLBACK", True, True, 0))
                          Dim depois As New ADODB.Recordset
                          Assert.True(classMySQL.Consultar("SELECT `id` FROM " & tabela, depois, True, True))
                          Assert.Equal(3, depois.RecordCount)
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

End Class
