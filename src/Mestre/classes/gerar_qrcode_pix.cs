// Mestre.classes.gerar_qrcode_pix: the PIX "copia e cola" code (the BR Code of the Banco Central: EMV
// fields id + length + value, closed by a CRC16-CCITT) for a key, payee, city, amount and transaction id,
// and its QR code image (QRCoder).
using System;
using System.Drawing;
using System.Globalization;
using System.Text;
using QRCoder;

namespace Mestre.classes
{
    public class gerar_qrcode_pix
    {
        /// <summary>The BR Code of a payment of valor to the key chave; tipo 0 is a static code (point of initiation 11).</summary>
        public string gerar_qrcode(int tipo, string chave, string descricao, string nome, string cidade, double valor, string txid)
        {
            string conta = Campo("00", "br.gov.bcb.pix") + Campo("01", chave) + (string.IsNullOrEmpty(descricao) ? "" : Campo("02", descricao));
            var sb = new StringBuilder();
            sb.Append(Campo("00", "01"));
            sb.Append(Campo("01", tipo == 0 ? "11" : "12"));
            sb.Append(Campo("26", conta));
            sb.Append(Campo("52", "0000"));
            sb.Append(Campo("53", "986"));
            if (valor > 0) sb.Append(Campo("54", valor.ToString("0.00", CultureInfo.InvariantCulture)));
            sb.Append(Campo("58", "BR"));
            sb.Append(Campo("59", Limita(nome, 25)));
            sb.Append(Campo("60", Limita(cidade, 15)));
            sb.Append(Campo("62", Campo("05", string.IsNullOrEmpty(txid) ? "***" : Limita(txid, 25))));
            sb.Append("6304");
            return sb + Crc16(sb.ToString()).ToString("X4");
        }

        public Image GerarImgQRCode(string codigo)
        {
            using (var gerador = new QRCodeGenerator())
            using (QRCodeData dados = gerador.CreateQrCode(codigo, QRCodeGenerator.ECCLevel.M))
            using (var qr = new QRCode(dados))
                return qr.GetGraphic(4);
        }

        private static string Campo(string id, string valor)
        {
            return id + valor.Length.ToString("00") + valor;
        }

        private static string Limita(string texto, int tamanho)
        {
            texto = (texto ?? "").Trim();
            return texto.Length > tamanho ? texto.Substring(0, tamanho) : texto;
        }

        /// <summary>CRC16-CCITT (polynomial 0x1021, start 0xFFFF) of the code's bytes.</summary>
        public static int Crc16(string texto)
        {
            int crc = 0xFFFF;
            foreach (byte b in Encoding.UTF8.GetBytes(texto))
            {
                crc ^= b << 8;
                for (int i = 0; i < 8; i++)
                    crc = (crc & 0x8000) != 0 ? ((crc << 1) ^ 0x1021) & 0xFFFF : (crc << 1) & 0xFFFF;
            }
            return crc;
        }
    }
}
