Imports Medicao.Cadastro
Imports Medicao.ServicoSeccional
Imports Medicao.Faturamento
Imports Medicao
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports GemBox.Spreadsheet
Imports Medicao.MyFileSystem

Partial Public Class frmAtendimentoFatura


    Dim zlc As String

    ''' <summary>
    ''' Form-level fields that any method of this partial class can read or set; until assigned, the
    ''' integers hold 0 and the strings hold Nothing.
    ''' </summary>
    Dim id_consumidor As Integer
    Dim nome_consumidor As String
    Dim id_uc As Integer
    Dim nome_uc As String

End Class
