// The order-sheet import Ge_23_03_1, opened by Ge_00_00 beside the open order Ge_23_23: the .xlsx names the client
// by its CNPJ and lists two items; without a seller the order is refused, with one chosen in Fa_18_00 the order is
// built in Ge_23_23 (the Excel objects released with Marshal.ReleaseComObject first) and saved there.
using System;
using System.Data;
using System.IO;
using System.Linq;
using Mestre.classes;
using NPOI.XSSF.UserModel;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class PedidoPlanilhaTests
    {
        /// <summary>
        /// Reads the items saved for order 1006 back from the database.
        /// </summary>
        private readonly comandos_sql sql = new comandos_sql();

        /// <summary>The order sheet "pedido": row 2 holds the order (CNPJ in column 8) and the first item; one item a row.</summary>
        private static string Planilha(string cnpj, params (string codigo, string produto, double quantidade, double unitario)[] itens)
        {
            // The workbook is built in memory with NPOI. Rows start at index 1, so sheet row 1
            // stays empty and the first item lands in row 2. That is the row whose column 8 (index
            // 7) gets the CNPJ; later items carry no CNPJ.
            var pasta = new XSSFWorkbook();
            var folha = pasta.CreateSheet("pedido");
            for (int i = 0; i < itens.Length; i++)
            {
                var linha = folha.CreateRow(i + 1);
                linha.CreateCell(0).SetCellValue(itens[i].codigo);
                linha.CreateCell(1).SetCellValue(itens[i].produto);
                linha.CreateCell(2).SetCellValue(itens[i].quantidade);
                linha.CreateCell(3).SetCellValue(itens[i].unitario);
                if (i == 0) linha.CreateCell(7).SetCellValue(cnpj);
            }
            // The file has a fixed name in the temp folder, so each run overwrites the one before.
            // The using closes the stream once the workbook is written, before the import reads
            // the path.
            string arquivo = Path.Combine(Path.GetTempPath(), "pedido_planilha.xlsx");
            using (var f = File.Create(arquivo)) pasta.Write(f);
            return arquivo;
        }

        [Fact]
        public void Ge_23_03_1_importa_a_planilha_e_cria_o_pedido_no_Ge_23_23()
        {
            // The sheet has two items, 10 × 1,20 and 5 × 0,60. The formatted CNPJ must come back
            // in txtCgcCic as digits only, with the client it belongs to.
            string arquivo = Planilha("55.666.777/0001-30", ("0001", "PARAFUSO", 10, 1.20), ("0002", "PORCA", 5, 0.60));
            using (new Retrato(new[] { "pedido", "pedido_item" }, "empresa_parametro WHERE item = 5 AND empresa_id = 1"))
            {
                var principal = Principal.Abre();
                Tela.LimpaMensagens();
                var pedido = (financeiro.Ge_23_23)Tela.Executa(() => principal.AbrirPrograma("Ge_23_23"));
                // Ge_23_23 is opened first and kept in pedido, so the order the import builds can
                // be read from its dts4 and Cliente_id.
                var importacao = (financeiro.Ge_23_03_1)Tela.Executa(() => principal.AbrirPrograma("Ge_23_03_1"));
                Tela.Processa();
                try
                {
                    // The path is queued before the import click, so the click can take it.
                    Tela.Arquivos.Enqueue(arquivo);
                    // The handlers are invoked through Tela.Chama by their names.
                    Tela.Executa(() => Tela.Chama(importacao, "btnImportarArquivo_Click", importacao, EventArgs.Empty));
                    Assert.Equal(new[] { "55666777000130", "CLIENTE DELTA LTDA" }, new[] { importacao.txtCgcCic.Text, importacao.txtCliente.Text });

                    Tela.Executa(() => Tela.Chama(importacao, "btnGerarPedido_Click", importacao, EventArgs.Empty));
                    // Generating before a seller is chosen must stop with this message, so the
                    // order is built only on the second try below.
                    Assert.Equal("Selecione o Vendedor!", Tela.UltimaMensagem());

                    // AoAbrir is set only around the seller click, so Fa_18_00 calls Selecionar as
                    // it opens. It is reset right after, so later windows open untouched.
                    Tela.AoAbrir = f => ((financeiro.Fa_18_00)f).Selecionar();
                    Tela.Executa(() => Tela.Chama(importacao, "btnVendedor_Click", importacao, EventArgs.Empty));
                    Tela.AoAbrir = null;
                    Assert.Equal(new[] { "1", "VENDEDOR PADRAO" }, new[] { importacao.txtNVendedor.Text, importacao.txtVendedor.Text });

                    // Messages are cleared so the Null check below sees only what the second
                    // generate produced.
                    Tela.LimpaMensagens();
                    Tela.Executa(() => Tela.Chama(importacao, "btnGerarPedido_Click", importacao, EventArgs.Empty));
                    Tela.Processa();
                    Assert.Null(Tela.UltimaMensagem());
                    Assert.Equal(8, pedido.Cliente_id);
                    // Unit prices read back as "1,2" and "0,6" because the values are turned to
                    // text in a culture with a decimal comma. The rows must keep the sheet's
                    // order.
                    Assert.Equal(new[] { "0001:10:1,2", "0002:5:0,6" }, pedido.dts4.pedido_item.Rows.Cast<DataRow>()
                        .Select(r => r["codigo"] + ":" + r["quantidade"] + ":" + r["unitario"]));

                    // Saving as a quote must give number 1006. Its codes are then read back from
                    // pedido_item in item order.
                    Tela.Executa(() => pedido.btnOrcamento.PerformClick());
                    Assert.Equal("Orçamento 1006 gravado!", Tela.UltimaMensagem());
                    Assert.Equal(new[] { "0001", "0002" }, sql.RetornaDataSet("SELECT codigo FROM pedido_item WHERE empresa_id = 1 AND pedido = 1006 ORDER BY item")
                        .Tables[0].Rows.Cast<DataRow>().Select(r => r["codigo"].ToString()));

                    // Done, the import closes without checking the boxes it filled (CNPJ type) as CNPJs.
                    Tela.LimpaMensagens();
                    Tela.Executa(() => importacao.Close());
                    // IsDisposed true shows that Close went through. The messages are joined into
                    // the failure text, so a warning that kept the form open shows up there.
                    Assert.True(importacao.IsDisposed, string.Join("\n", Tela.Mensagens));
                }
                finally
                {
                    // AoAbrir is cleared again in case an assertion failed between setting and
                    // resetting it.
                    Tela.AoAbrir = null;
                    Tela.Executa(() => { if (!importacao.IsDisposed) importacao.Close(); if (!pedido.IsDisposed) pedido.Close(); });
                    Tela.Processa();
                }
            }
        }
    }
}
