// Mestre.classes.monta_nfe: what the order print (Fa_17_00) takes from the electronic-invoice helper: the QR
// code of an order (the PNG image as Base64 text, and the code's own text) and the printer settings of the
// coupon station (ConfigSAT.nome_impressora, from empresa_parametro item 54, the printer's name).
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing.Imaging;
using System.IO;

namespace Mestre.classes
{
    public class monta_nfe
    {
        public class ConfiguracaoSAT
        {
            public string nome_impressora;
        }

        public ConfiguracaoSAT ConfigSAT = new ConfiguracaoSAT();

        /// <summary>The QR code of the text, as a Base64 PNG.</summary>
        public string CriaQRCODEPedido(string texto)
        {
            using (var imagem = new gerar_qrcode_pix().GerarImgQRCode(CriaQRCODEPedidoString(texto)))
            using (var ms = new MemoryStream())
            {
                imagem.Save(ms, ImageFormat.Png);
                return Convert.ToBase64String(ms.ToArray());
            }
        }

        public string CriaQRCODEPedidoString(string texto)
        {
            return texto ?? "";
        }

        /// <summary>Reads the printer of the company's coupon station (item 54).</summary>
        public void CarregarConfiguracoes(string caminho, int largura, int margem, string modelo)
        {
            DataTable dt = new comandos_sql().RetornaDataSet("SELECT campo_string FROM empresa_parametro WHERE empresa_id = @empresa AND item = 54",
                new Dictionary<string, object> { { "empresa", Properties.Settings.Default.SettingEmpresa } }).Tables[0];
            ConfigSAT.nome_impressora = dt.Rows.Count > 0 ? dt.Rows[0]["campo_string"].ToString() : null;
        }
    }
}
