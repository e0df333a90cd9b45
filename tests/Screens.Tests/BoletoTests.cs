// Calculos_Boleto: a slip's barcode and typed line, checked against the FEBRABAN rules (general check digit
// by modulo 11 over the 43 other digits, each typed-line field closed by a modulo 10 digit).
using System;
using System.Linq;
using financeiro;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Recomputes the check digits of the slips that Calculos_Boleto.calculos produces for Itaú and
    /// Caixa with local modulo 10 and modulo 11 routines. It also checks the due-date factor, the
    /// value and the free field placed in the typed line and in the 44-digit barcode.
    /// </summary>
    [Collection("Telas")]
    public class BoletoTests
    {
        /// <summary>
        /// Weights alternate 2,1,2… from the rightmost digit, and a two-digit product adds its
        /// digits, so 7×2=14 counts 5. For "12": 2×2=4 and 1×1=1, sum 5, digit 5; a sum ending in 0
        /// gives 0.
        /// </summary>
        private static int Mod10(string s)
        {
            int soma = 0, peso = 2;
            for (int i = s.Length - 1; i >= 0; i--, peso = peso == 2 ? 1 : 2)
            {
                int p = (s[i] - '0') * peso;
                soma += p / 10 + p % 10;
            }
            return (10 - soma % 10) % 10;
        }

        /// <summary>
        /// Weights run 2 to 9 from the right and then wrap. Results 10 and 11 become 1, so a sum of
        /// 22 (22 % 11 = 0, 11 - 0 = 11) gives 1.
        /// </summary>
        private static int Mod11Barras(string s43)
        {
            int soma = 0, peso = 2;
            for (int i = s43.Length - 1; i >= 0; i--, peso = peso == 9 ? 2 : peso + 1)
                soma += (s43[i] - '0') * peso;
            int dv = 11 - soma % 11;
            return dv == 0 || dv == 10 || dv == 11 ? 1 : dv;
        }

        [Fact]
        public void Itau_da_linha_digitavel_com_digitos_certos_e_o_codigo_de_barras_dela()
        {
            var b = new Calculos_Boleto();
            b.calculos("341", "0057", "12345", "7", "1234567", new DateTime(2025, 3, 10), 1234.56, "109", 0, "", "", "", "", "", 0);

            string[] partes = b.linha_digitavel.Split(' ');
            Assert.Equal(5, partes.Length);
            string c1 = partes[0].Replace(".", ""), c2 = partes[1].Replace(".", ""), c3 = partes[2].Replace(".", "");
            Assert.Equal(Mod10(c1.Substring(0, 9)), c1[9] - '0');
            Assert.Equal(Mod10(c2.Substring(0, 10)), c2[10] - '0');
            Assert.Equal(Mod10(c3.Substring(0, 10)), c3[10] - '0');

            // The barcode rebuilt from the typed line: bank+currency, DV, factor+value, free field.
            string livre = c1.Substring(4, 5) + c2.Substring(0, 10) + c3.Substring(0, 10);
            // Bank and currency, the factor and value of field 5 and the 25-digit free field make
            // the 43 digits the DV is computed over.
            string semDv = c1.Substring(0, 4) + partes[4] + livre;
            Assert.Equal(43, semDv.Length);
            Assert.Equal(Mod11Barras(semDv), int.Parse(partes[3]));
            // factor: days from 07/10/1997, restarted at 1000 after 9999 (22/02/2025)
            Assert.Equal("1016", partes[4].Substring(0, 4));
            Assert.Equal("0000123456", partes[4].Substring(4));
            Assert.StartsWith("10901234567", livre);
            Assert.EndsWith("0057123457000", livre);
            Assert.False(string.IsNullOrEmpty(b.codigo_barras));
        }

        [Fact]
        public void Caixa_recomeca_o_fator_de_vencimento_em_1000_na_linha_e_no_codigo_de_barras()
        {
            var b = new Calculos_Boleto();
            Tela.LimpaMensagens();
            Tela.Executa(() => b.calculos("104", "1234", "", "", "12345", new DateTime(2025, 3, 10), 1234.56, "SR", 0, "", "123456", "", "", "", 0));

            Assert.Empty(Tela.Mensagens);
            Assert.Equal("10160000123456", b.linha_digitavel.Split(' ')[4]);
            Assert.Equal(44, b.cod_barra_numerico.Length);
            // After bank (3 digits), currency (1) and DV (1), the digits at positions 5 to 8 hold
            // the factor.
            Assert.Equal("1016", b.cod_barra_numerico.Substring(5, 4));
        }
    }
}
