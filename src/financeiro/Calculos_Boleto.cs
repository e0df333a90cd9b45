using System;
using System.Text;
using System.Text.RegularExpressions;

namespace financeiro
{
    public class Calculos_Boleto
    {
        public string linha_digitavel = string.Empty;
        public string codigo_barras = string.Empty;
        public string Ag_CodCedente = string.Empty;
        public string nosso_numero_final = string.Empty;
        public string nome_banco = string.Empty;
        public string barra_impressa = string.Empty;
        public string mensagem_erro = null;
        public string cod_barra_numerico = "";
        public int modelo_caixa = 1;

        int[] Peso;
        int temp;
        int Soma;
        int Resultado;
        int Resto;
        int Dig;
        int Digitao;
        int Digitao2;
        int Digitao_Cod_Barras;
        int fator_vencimento;

        string campo;
        string bloco1;
        string bloco2;
        string bloco3;
        string bloco4;
        string bloco5;
        string Dig2;
        string Digito_NossoNumero;

        public Calculos_Boleto()
        {
        }

        public void calculos(string banco, string agencia, string conta, string digito_conta, string nosso_numero, DateTime data_vencimento, double valor, string carteira, int convenio, string modalidade, string operacao, string digito_agencia, string parcela, string posto, short seq_byte)
        {
            DateTime data_base = Convert.ToDateTime("07/10/1997");
            TimeSpan Dif = data_vencimento.Subtract(data_base);
            fator_vencimento = Convert.ToInt32(Dif.Days.ToString());

            if (fator_vencimento > 9999)
            {
                fator_vencimento = 1000 + (fator_vencimento - 10000);
            }

            switch (banco)
            {
                case "001":

                    #region BANCO DO BRASIL

                    if (carteira == "18")
                    {
                        if (convenio.ToString().Length == 4)
                            nosso_numero = convenio.ToString() + nosso_numero.PadLeft(7, '0');

                        if (convenio.ToString().Length == 6)
                            nosso_numero = convenio.ToString() + nosso_numero.PadLeft(5, '0');
                    }
                    else if (carteira == "17")
                    {
                        if (convenio.ToString().Length == 7)
                            nosso_numero = convenio.ToString() + nosso_numero.PadLeft(4, '0');
                    }
                    else
                    {
                        if (carteira == "17-019" || carteira == "17-027" || carteira == "17-035")
                        {
                            if (convenio.ToString().Length == 7)
                                nosso_numero = convenio.ToString() + nosso_numero.PadLeft(10, '0');
                        }
                        else
                            mensagem_erro = "Carteira selecionada não está configurada para impressão de boletos !!!";
                    }

                    if (String.IsNullOrEmpty(mensagem_erro))
                    {
                        Soma = 0;
                        Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                        codigo_barras = banco;
                        codigo_barras += "9"; //moeda - 9 -Real
                        codigo_barras += fator_vencimento.ToString();
                        codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                        if (carteira == "18")
                        {
                            codigo_barras += nosso_numero;
                            codigo_barras += agencia;
                            codigo_barras += conta.PadLeft(8, '0');
                            codigo_barras += carteira;
                        }
                        else if (carteira == "17")
                        {
                            codigo_barras += nosso_numero;
                            codigo_barras += agencia;
                            codigo_barras += conta.PadLeft(8, '0');
                            codigo_barras += carteira;
                        }
                        else
                        {
                            if (carteira == "17-019" || carteira == "17-027" || carteira == "17-035")
                            {
                                if (convenio.ToString().Length == 7)
                                {
                                    codigo_barras += "000000";
                                    codigo_barras += nosso_numero;
                                    codigo_barras += carteira.Substring(0, 2);
                                }
                            }

                        }

                        mod11(Peso.Length - 1, codigo_barras, 1);
                        Digitao_Cod_Barras = Dig;
                        codigo_barras = codigo_barras.Substring(0, 4) + Digitao_Cod_Barras.ToString() + codigo_barras.Substring(4);
                        Soma = 0;
                        Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                        campo = banco;
                        campo += "9"; //moeda - 9 -Real
                        campo += codigo_barras.Substring(19, 5);
                        mod10_2(Peso.Length - 1, campo);
                        bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();
                        Soma = 0;
                        Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                        campo = codigo_barras.Substring(24, 10);
                        mod10_2(Peso.Length - 1, campo);
                        bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();
                        Soma = 0;
                        Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                        campo = codigo_barras.Substring(34);
                        mod10_2(Peso.Length - 1, campo);
                        bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();
                        bloco4 = fator_vencimento.ToString();
                        bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                        Soma = 0;
                        Peso = new int[] { 7, 8, 9, 2, 3, 4, 5, 6, 7, 8, 9 };
                        campo = nosso_numero;
                        mod11(Peso.Length - 1, campo, 4);
                        Digito_NossoNumero = Dig2;

                        linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;

                        intercalado_25(codigo_barras);
                        codigo_barras = barra_impressa;
                        Ag_CodCedente = agencia + "-" + digito_agencia + " / " + conta + "-" + digito_conta;
                        nosso_numero_final = nosso_numero + "-" + Digito_NossoNumero;
                    }
                    #endregion
                    break;

                case "356":

                    #region BCO REAL

                    if (carteira == "20" || carteira == "42")
                    {
                        nosso_numero = nosso_numero.PadLeft(7, '0');
                        Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    }
                    else if (carteira == "57")
                    {
                        nosso_numero = nosso_numero.PadLeft(13, '0');
                        Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    }

                    if (conta.Length == 7)
                    {
                        Soma = 0;
                        campo = nosso_numero;
                        campo += agencia;
                        campo += conta;
                        mod10(Peso.Length - 1, campo, 1);
                        Digitao = Dig;
                    }
                    else
                        throw new System.Exception("O Nº da conta não contém 7 dígitos !!! Favor verificar !!!");

                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += agencia;
                    campo += conta.Substring(0, 1);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = conta.Substring(1, 6);
                    campo += Digitao.ToString();
                    campo += nosso_numero.PadLeft(13, '0').Substring(0, 3);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = nosso_numero.PadLeft(13, '0').Substring(3);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += fator_vencimento.ToString().PadLeft(4, '0');
                    campo += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    campo += agencia;
                    campo += conta;
                    campo += Digitao.ToString();
                    campo += nosso_numero.PadLeft(13, '0');
                    mod11(Peso.Length - 1, campo, 1);
                    Digitao_Cod_Barras = Dig;
                    bloco4 = fator_vencimento.ToString();
                    bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                    linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;

                    codigo_barras = banco;
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += Digitao_Cod_Barras.ToString();
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += agencia;
                    codigo_barras += conta + Digitao.ToString();
                    codigo_barras += nosso_numero.PadLeft(13, '0');
                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;
                    Ag_CodCedente = agencia + "/" + conta + "/" + Digitao.ToString();
                    nosso_numero_final = System.Convert.ToString(System.Convert.ToInt32(nosso_numero));
                    #endregion
                    break;

                case "237":

                    #region BCO BRADESCO

                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    codigo_barras = banco;
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += agencia.PadLeft(4, '0');
                    codigo_barras += carteira.PadLeft(2, '0');
                    codigo_barras += nosso_numero.PadLeft(11, '0');
                    codigo_barras += conta.PadLeft(7, '0');
                    codigo_barras += "0";
                    mod11(Peso.Length - 1, codigo_barras, 1);
                    Digitao_Cod_Barras = Dig;
                    codigo_barras = codigo_barras.Substring(0, 4) + Digitao_Cod_Barras.ToString() + codigo_barras.Substring(4);
                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };

                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += codigo_barras.Substring(19, 5);
                    mod10_2(Peso.Length - 1, campo);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = codigo_barras.Substring(24, 10);
                    mod10_2(Peso.Length - 1, campo);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = codigo_barras.Substring(34);
                    mod10_2(Peso.Length - 1, campo);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();


                    bloco4 = fator_vencimento.ToString();
                    bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                    Soma = 0;
                    Peso = new int[] { 2, 7, 6, 5, 4, 3, 2, 7, 6, 5, 4, 3, 2 };
                    campo = carteira.PadLeft(2, '0') + nosso_numero.PadLeft(11, '0');
                    mod11(Peso.Length - 1, campo, 5);
                    Digito_NossoNumero = Dig2.ToString();

                    linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;

                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;
                    Ag_CodCedente = agencia + "-" + digito_agencia + " / " + conta + "-" + digito_conta;
                    nosso_numero_final = carteira.PadLeft(2, '0') + "/" + nosso_numero.PadLeft(11, '0') + "-" + Digito_NossoNumero;
                    #endregion
                    break;

                case "104":

                    #region CAIXA ECONÔMICA

                    switch (modelo_caixa)
                    {
                        case 0:

                            #region MODELO CAIXA ECONÔMICA MIGRADO

                            if (carteira == "SR")
                                nosso_numero = "8" + nosso_numero.PadLeft(14, '0');
                            else if (carteira == "CR")
                                nosso_numero = "9" + nosso_numero.PadLeft(9, '0');

                            Soma = 0;
                            Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                            campo = banco;
                            campo += "9"; //moeda - 9 -Real
                            campo += fator_vencimento.ToString();
                            campo += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                            campo += operacao.Substring(6, 5);
                            campo += agencia;
                            campo += "87";
                            campo += nosso_numero.Substring(1);

                            mod11(Peso.Length - 1, campo, 1);
                            Digitao_Cod_Barras = Dig;
                            campo = campo.Substring(0, 4) + Dig.ToString() + campo.Substring(4);
                            codigo_barras = campo;

                            Soma = 0;
                            Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                            bloco1 = campo.Substring(0, 4) + campo.Substring(19, 5);
                            mod10(Peso.Length - 1, bloco1, 1);
                            bloco1 = bloco1.Substring(0, 5) + "." + bloco1.Substring(5) + Dig.ToString();

                            Soma = 0;
                            Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                            bloco2 = campo.Substring(24, 10);
                            mod10(Peso.Length - 1, bloco2, 1);
                            bloco2 = bloco2.Substring(0, 5) + "." + bloco2.Substring(5) + Dig.ToString();

                            Soma = 0;
                            Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                            bloco3 = campo.Substring(34, 10);
                            mod10(Peso.Length - 1, bloco3, 1);
                            bloco3 = bloco3.Substring(0, 5) + "." + bloco3.Substring(5) + Dig.ToString();

                            bloco4 = fator_vencimento.ToString();
                            bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                            Soma = 0;
                            Peso = new int[] { 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                            campo = nosso_numero;
                            mod11(Peso.Length - 1, campo, 3);
                            Digito_NossoNumero = Dig.ToString();

                            linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;

                            intercalado_25(codigo_barras);
                            codigo_barras = barra_impressa;
                            Ag_CodCedente = (agencia + operacao).Substring(0, 15) + "-" + (agencia + operacao).Substring(15, 1);
                            nosso_numero_final = nosso_numero + "-" + Digito_NossoNumero;
                            #endregion

                            break;

                        case 1:

                            #region MODELO CAIXA ECONÔMICA BASA

                            data_base = Convert.ToDateTime("07/10/1997");
                            Dif = data_vencimento.Subtract(data_base);
                            fator_vencimento = Convert.ToInt32(Dif.Days.ToString());
                            if (fator_vencimento > 9999)
                            {
                                fator_vencimento = 1000 + (fator_vencimento - 10000);
                            }
                            if (carteira == "SR")
                                nosso_numero = "24" + nosso_numero.PadLeft(15, '0');
                            else if (carteira == "RG" || carteira == "CR")
                                nosso_numero = "14" + nosso_numero.PadLeft(15, '0');

                            Soma = 0;
                            Peso = new int[] { 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                            campo = nosso_numero;
                            mod11(Peso.Length - 1, campo, 3);
                            Digito_NossoNumero = Dig.ToString();

                            Soma = 0;
                            Peso = new int[] { 7, 6, 5, 4, 3, 2 };
                            campo = banco;
                            campo += "9"; //moeda - 9 -Real
                            campo += fator_vencimento.ToString();
                            campo += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                            campo += operacao; //codigo do cedente
                            mod11(Peso.Length - 1, operacao, 3);
                            int dc_cc = Dig;

                            campo += Dig.ToString();
                            campo += nosso_numero.Substring(2, 3);
                            campo += nosso_numero.Substring(0, 1);
                            campo += nosso_numero.Substring(5, 3);
                            campo += nosso_numero.Substring(1, 1);

                            campo += nosso_numero.Substring(8);
                            string calculo_sem_dv = campo.Substring(18);

                            int dv_dac = 0;
                            Peso = new int[] { 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                            mod11(Peso.Length - 1, calculo_sem_dv, 3);
                            dv_dac = Dig;

                            Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                            mod11(Peso.Length - 1, campo + dv_dac.ToString(), 1);
                            Digitao_Cod_Barras = Dig;
                            campo = campo.Substring(0, 4) + Dig.ToString() + campo.Substring(4);
                            codigo_barras = campo;

                            campo += dv_dac.ToString();

                            Soma = 0;
                            Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                            bloco1 = campo.Substring(0, 4) + campo.Substring(19, 5);
                            mod10(Peso.Length - 1, bloco1, 1);
                            bloco1 = bloco1.Substring(0, 5) + "." + bloco1.Substring(5) + Dig.ToString();

                            Soma = 0;
                            Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                            bloco2 = campo.Substring(24, 10);
                            mod10(Peso.Length - 1, bloco2, 1);
                            bloco2 = bloco2.Substring(0, 5) + "." + bloco2.Substring(5) + Dig.ToString();

                            Soma = 0;
                            Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                            bloco3 = campo.Substring(34, 10);
                            mod10(Peso.Length - 1, bloco3, 1);
                            bloco3 = bloco3.Substring(0, 5) + "." + bloco3.Substring(5) + Dig.ToString();

                            bloco4 = fator_vencimento.ToString();
                            bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                            linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;

                            cod_barra_numerico = codigo_barras + dv_dac.ToString();

                            intercalado_25(codigo_barras + dv_dac.ToString());
                            codigo_barras = barra_impressa;
                            Ag_CodCedente = agencia + "/" + operacao + "-" + dc_cc.ToString();
                            nosso_numero_final = nosso_numero + "-" + Digito_NossoNumero;
                            #endregion

                            break;
                    }
                    #endregion
                    break;

                case "341":

                    #region BCO ITAÚ

                    nosso_numero = nosso_numero.PadLeft(8, '0');
                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = agencia;
                    campo += conta.PadLeft(5, '0');
                    campo += carteira;
                    campo += nosso_numero;
                    mod10(Peso.Length - 1, campo, 1);
                    Digito_NossoNumero = Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    codigo_barras = banco;
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += carteira.PadLeft(2, '0');
                    codigo_barras += nosso_numero;
                    codigo_barras += Digito_NossoNumero;
                    codigo_barras += agencia;
                    codigo_barras += conta.PadLeft(5, '0');
                    codigo_barras += digito_conta;
                    codigo_barras += "000";
                    mod11(Peso.Length - 1, codigo_barras, 1);
                    Digitao_Cod_Barras = Dig;
                    codigo_barras = codigo_barras.Substring(0, 4) + Digitao_Cod_Barras.ToString() + codigo_barras.Substring(4);
                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };

                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += carteira.PadLeft(3, '0');
                    campo += nosso_numero.Substring(0, 2);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = nosso_numero.Substring(2);
                    campo += Digito_NossoNumero;
                    campo += agencia.Substring(0, 3);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = agencia.Substring(3);
                    campo = campo + conta.PadLeft(5, '0') + digito_conta;
                    campo += "000";
                    mod10(Peso.Length - 1, campo, 1);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    bloco4 = fator_vencimento.ToString();
                    bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                    linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;

                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;

                    Ag_CodCedente = agencia + " / " + conta + "-" + digito_conta;
                    nosso_numero_final = carteira + "/" + nosso_numero + "-" + Digito_NossoNumero;
                    #endregion

                    break;

                case "151":

                    #region BCO NOSSA CAIXA

                    if (conta.Length == 6)
                    {
                        nosso_numero = "99" + nosso_numero.PadLeft(7, '0');//complementar para 9 com o "99" mais a carteira e 7 posições para o nosso número
                        Soma = 0;
                        campo = "9";
                        campo += nosso_numero.Substring(1);
                        campo += agencia;
                        campo += modalidade.PadLeft(2, '0').Substring(1);
                        campo += conta;
                        campo += banco;
                        Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                        mod10(Peso.Length - 1, campo, 2);
                        Digitao = Dig;
                    }
                    else
                        throw new System.Exception("O Nº da conta não contém 6 dígitos !!! Favor verificar !!!");

                    Soma = 0;
                    campo = "9";
                    campo += nosso_numero.Substring(1);
                    campo += agencia;
                    campo += modalidade.PadLeft(2, '0').Substring(1);
                    campo += conta;
                    campo += banco;
                    campo += Digitao.ToString();
                    Peso = new int[] { 7, 6, 5, 4, 3, 2, 7, 6, 5, 4, 3, 2, 7, 6, 5, 4, 3, 2, 7, 6, 5, 4, 3, 2 };
                    mod11(Peso.Length - 1, campo, 2);
                    Digitao2 = Dig;

                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    campo = banco;
                    campo += "9";
                    campo += fator_vencimento.ToString();
                    campo += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    campo += nosso_numero;
                    campo += agencia;
                    campo += modalidade.PadLeft(2, '0').Substring(1);
                    campo += conta;
                    campo += banco;
                    campo += Digitao.ToString();
                    campo += Digitao2.ToString();
                    mod11(Peso.Length - 1, campo, 1);
                    Digitao_Cod_Barras = Dig;

                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = banco;
                    campo += "9";
                    campo += "9";
                    campo += nosso_numero.Substring(1, 4);
                    mod10(Peso.Length - 1, campo, 2);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = nosso_numero.Substring(5, 4);
                    campo += agencia;
                    campo += modalidade.PadLeft(2, '0').Substring(1);
                    campo += conta.Substring(0, 1);
                    mod10(Peso.Length - 1, campo, 2);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = conta.Substring(1, 5);
                    campo += banco;
                    campo += Digitao.ToString();
                    campo += Digitao2.ToString();
                    mod10(Peso.Length - 1, campo, 2);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    bloco4 = fator_vencimento.ToString();
                    bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                    Soma = 0;
                    Peso = new int[] { 3, 1, 9, 7, 3, 1, 9, 7, 3, 1, 9, 7, 3, 1, 3, 1, 9, 7, 3, 1, 9, 7, 3 };
                    campo = agencia;
                    campo += modalidade;
                    campo = campo + "0" + conta;
                    campo += digito_conta;
                    campo += nosso_numero;
                    mod10(Peso.Length - 1, campo, 3);
                    Digito_NossoNumero = Dig.ToString();

                    linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;

                    codigo_barras = banco;
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += Digitao_Cod_Barras.ToString();
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += "9";
                    codigo_barras += nosso_numero.Substring(1);
                    codigo_barras += agencia;
                    codigo_barras += modalidade.PadLeft(2, '0').Substring(1);
                    codigo_barras += conta;
                    codigo_barras += banco;
                    codigo_barras += Digitao.ToString();
                    codigo_barras += Digitao2.ToString();

                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;

                    Ag_CodCedente = agencia + " / " + modalidade + " " + conta + " " + digito_conta;
                    nosso_numero_final = nosso_numero + "-" + Digito_NossoNumero;
                    #endregion

                    break;

                case "033":

                    #region BCO SANTANDER

                    nosso_numero = nosso_numero.PadLeft(12, '0');
                    Soma = 0;
                    Peso = new int[] { 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    campo = nosso_numero;
                    mod11(Peso.Length - 1, campo, 6);
                    Digito_NossoNumero = Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    codigo_barras = banco;
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += "9";
                    codigo_barras += conta.PadLeft(7, '0');
                    codigo_barras += nosso_numero + Digito_NossoNumero;
                    codigo_barras += "0";
                    codigo_barras += carteira;
                    mod11(Peso.Length - 1, codigo_barras, 1);
                    Digitao_Cod_Barras = Dig;
                    codigo_barras = codigo_barras.Substring(0, 4) + Digitao_Cod_Barras.ToString() + codigo_barras.Substring(4);
                    cod_barra_numerico = codigo_barras;

                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };

                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += "9";
                    campo += conta.PadLeft(7, '0').Substring(0, 4);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = conta.PadLeft(7, '0').Substring(4);
                    campo += nosso_numero.Substring(0, 7);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = nosso_numero.Substring(7) + Digito_NossoNumero;
                    campo += "0";
                    campo += carteira;
                    mod10(Peso.Length - 1, campo, 1);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    bloco4 = fator_vencimento.ToString();
                    bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                    linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;
                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;

                    Ag_CodCedente = agencia + " / " + conta;
                    nosso_numero_final = nosso_numero + "-" + Digito_NossoNumero;
                    #endregion

                    break;

                case "347":

                    #region BCO TRANSPAULISTA

                    if (carteira == "20" || carteira == "42")
                    {
                        nosso_numero = nosso_numero.PadLeft(7, '0');
                        Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    }
                    else if (carteira == "57")
                    {
                        nosso_numero = nosso_numero.PadLeft(13, '0');
                        Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    }

                    if (conta.Length == 7)
                    {
                        Soma = 0;
                        campo = nosso_numero;
                        campo += agencia;
                        campo += conta;
                        mod10(Peso.Length - 1, campo, 1);
                        Digitao = Dig;
                    }
                    else
                        throw new System.Exception("O Nº da conta não contém 7 dígitos !!! Favor verificar !!!");

                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += agencia;
                    campo += conta.Substring(0, 1);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = conta.Substring(1, 6);
                    campo += Digitao.ToString();
                    campo += nosso_numero.PadLeft(13, '0').Substring(0, 3);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = nosso_numero.PadLeft(13, '0').Substring(3);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += fator_vencimento.ToString().PadLeft(4, '0');
                    campo += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    campo += agencia;
                    campo += conta;
                    campo += Digitao.ToString();
                    campo += nosso_numero.PadLeft(13, '0');
                    mod11(Peso.Length - 1, campo, 1);
                    Digitao_Cod_Barras = Dig;
                    bloco4 = fator_vencimento.ToString();
                    bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                    linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;

                    codigo_barras = banco;
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += Digitao_Cod_Barras.ToString();
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += agencia;
                    codigo_barras += conta + Digitao.ToString();
                    codigo_barras += nosso_numero.PadLeft(13, '0');

                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;

                    Ag_CodCedente = agencia + "/" + conta + "/" + Digitao.ToString();
                    nosso_numero_final = System.Convert.ToString(System.Convert.ToInt32(nosso_numero));
                    #endregion
                    break;

                case "756":

                    #region BCO SICOOB

                    string pes = "319731973197319731973";

                    string conve = convenio.ToString().PadLeft(10, '0');
                    modalidade = "01";
                    if (parcela == "000")
                    {
                        parcela = "1";
                    }
                    parcela = parcela.ToString().PadLeft(3, '0');
                    string nossonum = nosso_numero.PadLeft(7, '0');

                    nosso_numero = agencia + conve + nossonum;
                    nosso_numero = nosso_numero.PadLeft(7, '0');

                    Peso = new int[] { 7, 3, 1, 7, 3, 7, 3, 1, 7, 3, 7, 3, 1, 7, 3, 7, 3, 1, 7, 3 };

                    campo = nosso_numero;
                    int somatorios = 0;
                    int qtdSomatorios = 0;

                    while (qtdSomatorios < 21)
                    {
                        somatorios = somatorios + Convert.ToInt16((campo.ToString()).Substring(qtdSomatorios, 1)) * Convert.ToInt16((pes.Substring(qtdSomatorios, 1)));

                        qtdSomatorios++;
                    }

                    Resto = somatorios % 11;

                    if (Resto == 1 || Resto == 0)
                    {
                        Dig = 0;
                    }
                    else
                    {
                        Dig = 11 - Resto;
                    }

                    Digito_NossoNumero = Dig.ToString();



                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    string camp = nosso_numero + Dig.ToString();



                    codigo_barras = banco;
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += carteira;
                    codigo_barras += agencia.PadLeft(4, '0');
                    codigo_barras += modalidade;

                    this.codigo_barras += Convert.ToInt64(conve).ToString().PadLeft(7, '0');

                    codigo_barras += camp.Substring(14);
                    codigo_barras += parcela;
                    mod11(Peso.Length - 1, codigo_barras, 1);
                    Digitao_Cod_Barras = Dig;
                    codigo_barras = codigo_barras.Substring(0, 4) + Digitao_Cod_Barras.ToString() + codigo_barras.Substring(4);
                    cod_barra_numerico = codigo_barras;

                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };

                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += carteira;
                    campo += agencia;
                    mod10(Peso.Length - 1, campo, 1);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = modalidade;
                    campo += conve.Substring(3);
                    campo += nossonum.Substring(0, 1);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = camp.Substring(15);
                    campo += parcela;
                    mod10(Peso.Length - 1, campo, 1);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    bloco4 = fator_vencimento.ToString();
                    bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;

                    linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;
                    Ag_CodCedente = agencia + " / " + Convert.ToInt64(conve.Substring(0, conve.Length - 1)) + "-" + conve.Substring(9, 1);

                    nosso_numero_final = nossonum + "-" + Digito_NossoNumero;
                    break;
                #endregion


                case "748":

                    #region BCO SICREDI

                    pes = "319731973197319731973";

                    conve = convenio.ToString().PadLeft(5, '0');
                    modalidade = "01";
                    if (parcela == "000")
                    {
                        parcela = "1";
                    }
                    parcela = parcela.ToString().PadLeft(3, '0');
                    nossonum = nosso_numero.PadLeft(5, '0');
                    nosso_numero = agencia.PadLeft(4, '0') + posto + conve + (data_vencimento.ToString("yy")) + seq_byte + nosso_numero.PadLeft(5, '0');

                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };

                    campo = nosso_numero;
                    somatorios = 0;

                    qtdSomatorios = 0;

                    while (qtdSomatorios < 19)
                    {
                        somatorios = somatorios + Convert.ToInt16((campo.ToString()).Substring(qtdSomatorios, 1)) * Convert.ToInt16((Peso[qtdSomatorios]));
                        qtdSomatorios++;
                    }

                    int resto_divisao = somatorios / 11;
                    resto_divisao = resto_divisao * 11;
                    resto_divisao = somatorios - resto_divisao;

                    Dig = 11 - resto_divisao;

                    if (Dig >= 10)
                        Dig = 0;

                    Digito_NossoNumero = Dig.ToString();
                    camp = (nosso_numero.Substring(11) + Dig.ToString());

                    Peso = new int[] { 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    StringBuilder calc = new StringBuilder();
                    calc.Append("1");                                     // 1 - fixo 01 a 01
                    calc.Append("1");                                     // 1 - fixo 02 a 02
                    calc.Append(camp);                                    // nosso numero
                    calc.Append(agencia.PadLeft(4, '0'));                 // agencia
                    calc.Append(posto.PadLeft(2, '0'));                   // posto
                    calc.Append(conve.PadLeft(5, '0'));                   // convenio
                    calc.Append("1");                                  // tipo de cobrança
                    calc.Append("0");                                  // tipo de carteira

                    somatorios = 0;

                    for (int x = 0; x < 24; x++)
                    {
                        somatorios = somatorios + Convert.ToInt16((calc.ToString()).Substring(x, 1)) * Convert.ToInt16(Peso[x]);
                    }

                    int resto_divisao2 = somatorios / 11;
                    resto_divisao2 = resto_divisao2 * 11;
                    int resto_divisao3 = somatorios - resto_divisao2;
                    resto_divisao2 = 11 - resto_divisao3;


                    if (resto_divisao3 <= 1)
                        resto_divisao2 = 0;

                    string dv_source = resto_divisao2.ToString();

                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };

                    codigo_barras = banco;
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += "1";
                    codigo_barras += carteira;
                    codigo_barras += camp;
                    codigo_barras += agencia.PadLeft(4, '0');
                    codigo_barras += posto;
                    this.codigo_barras += Convert.ToInt64(conve).ToString().PadLeft(5, '0');
                    codigo_barras += "1";
                    codigo_barras += "0";
                    codigo_barras += dv_source;

                    mod11(Peso.Length - 1, codigo_barras, 1);
                    Digitao_Cod_Barras = Dig;
                    codigo_barras = codigo_barras.Substring(0, 4) + Digitao_Cod_Barras.ToString() + codigo_barras.Substring(4);
                    cod_barra_numerico = codigo_barras;

                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };

                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += "1";
                    campo += carteira;
                    campo += camp.Substring(0, 3);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = nossonum + Digito_NossoNumero;
                    campo += agencia.PadLeft(4, '0');
                    mod10(Peso.Length - 1, campo, 1);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = posto.PadLeft(2, '0');
                    campo += conve.PadLeft(5, '0');
                    campo += "1"; //tipo de cobrança 
                    campo += "0"; //tipo de carteira
                    campo += dv_source;
                    mod10(Peso.Length - 1, campo, 1);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    bloco4 = fator_vencimento.ToString();
                    bloco4 += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');

                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;

                    linha_digitavel = bloco1 + " " + bloco2 + " " + bloco3 + " " + Digitao_Cod_Barras.ToString() + " " + bloco4;
                    Ag_CodCedente = agencia + ". " + posto.Substring(0, 2) + "." + conve.PadLeft(5, '0');


                    nosso_numero_final = data_vencimento.ToString("yy") + "/2" + nossonum.PadLeft(5, '0') + "-" + Digito_NossoNumero;

                    break;
                #endregion

                case "084":

                    #region SICOOB

                    carteira = System.Convert.ToInt32(carteira).ToString();

                    string nossonu = nosso_numero.PadLeft(11, '0');
                    nosso_numero = nossonu;

                    Digito_NossoNumero = mod11_base7(carteira.ToString().PadLeft(2, '0'), nosso_numero);
                    nosso_numero = nosso_numero + Digito_NossoNumero;

                    Soma = 0;
                    Peso = new int[] { 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2 };
                    StringBuilder c = new StringBuilder();
                    c.Append(agencia.PadLeft(4, '0'));
                    c.Append(carteira.PadLeft(2, '0'));
                    c.Append(nossonu.PadLeft(11, '0'));
                    c.Append(conta.PadLeft(7, '0'));
                    c.Append("0");

                    codigo_barras = banco.PadLeft(3, '0');
                    codigo_barras += "9"; //moeda - 9 -Real
                    codigo_barras += fator_vencimento.ToString();
                    codigo_barras += string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');
                    codigo_barras += c.ToString();


                    mod11(Peso.Length - 1, codigo_barras, 1);
                    Digitao_Cod_Barras = Dig;

                    codigo_barras = codigo_barras.Substring(0, 4) + Digitao_Cod_Barras.ToString() + codigo_barras.Substring(4);
                    cod_barra_numerico = codigo_barras;

                    Soma = 0;
                    Peso = new int[] { 2, 1, 2, 1, 2, 1, 2, 1, 2 };

                    campo = banco;
                    campo += "9"; //moeda - 9 -Real
                    campo += c.ToString().Substring(0, 5);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco1 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = c.ToString().Substring(5, 10);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco2 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();

                    Soma = 0;
                    Peso = new int[] { 1, 2, 1, 2, 1, 2, 1, 2, 1, 2 };
                    campo = c.ToString().Substring(15);
                    mod10(Peso.Length - 1, campo, 1);
                    bloco3 = campo.Substring(0, 5) + "." + campo.Substring(5) + Dig.ToString();



                    bloco4 = Digitao_Cod_Barras.ToString();

                    bloco5 = fator_vencimento.ToString() + string.Join(null, Regex.Split(valor.ToString("n2"), "[^\\d]")).PadLeft(10, '0');


                    intercalado_25(codigo_barras);
                    codigo_barras = barra_impressa;

                    linha_digitavel = bloco1 + bloco2 + " " + bloco3 + bloco4 + " " + bloco5;
                    Ag_CodCedente = agencia.ToString() + "-" + digito_agencia.ToString() + "/" + convenio.ToString().PadLeft(6, '0');

                    nosso_numero_final =
                        carteira.PadLeft(3, '0') + "/" + nossonu + "-" + Digito_NossoNumero;
                    break;
                    #endregion CooperativaDeCrédito
            }
        }

        void mod10(int tamanho, string campo_, int modelo)
        {
            try
            {
                for (int y = 0; y <= tamanho; y++)
                {

                    if (modelo == 1)
                    {
                        temp = Convert.ToInt32(campo_.Substring(y, 1)) * Peso[y];
                        if (temp > 9)
                            Soma += Convert.ToInt32(temp.ToString().Substring(0, 1)) + Convert.ToInt32(temp.ToString().Substring(1, 1));
                        else
                            Soma += temp;
                    }
                    else
                        if (modelo == 2)
                        {
                            temp = Convert.ToInt32(campo_.Substring(y, 1)) * Peso[y];
                            if (temp > 9)
                                Soma += temp - 9;
                            else
                                Soma += temp;
                        }
                        else
                            if (modelo == 3)
                            {
                                Soma += Convert.ToInt32(campo_.Substring(y, 1)) * Peso[y];
                            }
                }
                Resultado = Soma / 10;
                Resto = Soma % 10;
                Dig = 10 - Resto;
                if (Dig == 10)
                    Dig = 0;
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show("ERRO NO MÓDULO 10 !!!\n" + ex.Message);
            }
        }
        void mod10_2(int tamanho, string campo_)
        {
            try
            {
                for (int y = 0; y <= tamanho; y++)
                {
                    temp = Convert.ToInt32(campo_.Substring(y, 1)) * Peso[y];
                    if (temp > 9)
                        Soma += Convert.ToInt32(temp.ToString().Substring(0, 1)) + Convert.ToInt32(temp.ToString().Substring(1, 1));
                    else
                        Soma += temp;
                }

                int valor = Soma;
                while (valor % 10 != 0)
                {
                    valor++;
                }
                Dig = valor - Soma;
                if (Dig == 10)
                    Dig = 0;
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show("ERRO NO MÓDULO 10 - 2!!!\n" + ex.Message);
            }
        }
        void mod11(int tamanho, string campo_, int modelo)
        {
            try
            {

                Soma = 0;
                for (int y = 0; y <= tamanho; y++)
                {
                    Soma += Convert.ToInt32(campo_.Substring(y, 1)) * Peso[y];
                }

                Resultado = Soma / 11;
                Resto = Soma % 11;
                Dig = 11 - Resto;

                if (modelo == 1)
                {
                    if (Resto == 10 || Resto == 0 || Resto == 1)
                        Dig = 1;
                }
                else
                    if (modelo == 2)
                    {
                        if (Resto == 0)
                            Dig = 0;
                        else
                            if (Resto == 1)
                            {
                                Digitao++;
                                if (Digitao == 10)
                                    Digitao = 0;
                                campo_ = campo_.Substring(0, 23) + Digitao.ToString();
                                Soma = 0;

                                mod11_2(tamanho, campo_);
                            }
                    }
                    else
                        if (modelo == 3)
                        {
                            if (Dig > 9)
                                Dig = 0;
                        }
                        else
                            if (modelo == 4)
                            {
                                if (Resto < 10)
                                    Dig2 = Resto.ToString();
                                else
                                    if (Resto == 10)
                                        Dig2 = "X";
                                    else
                                        if (Resto == 0)
                                            Dig2 = "0";
                            }
                            else
                                if (modelo == 5) //bradesco
                                {
                                    if (Resto == 1)
                                        Dig2 = "P";
                                    else
                                        if (Resto == 0)
                                            Dig2 = "0";
                                        else
                                            Dig2 = Dig.ToString();
                                }
                else
                                        if (modelo == 6)//santander
                                        {
                                            if (Resto == 10)
                                                Dig = 1;
                                            else
                                                if (Resto == 0 || Resto == 1)
                                                    Dig = 0;
                                        }
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show("ERRO NO MÓDULO 11 !!!\n" + ex.Message);
            }
        }
        void mod11_2(int tamanho, string campo_)
        {
            try
            {
                for (int y = 0; y <= tamanho; y++)
                {
                    Soma += Convert.ToInt32(campo_.Substring(y, 1)) * Peso[y];
                }

                Resultado = Soma / 11;
                Resto = Soma % 11;
                Dig = 11 - Resto;
                if (Dig == 11)
                    Dig = 0;
                if (Dig == 10)
                    throw new System.Exception("VERIFICAR O QUE FAZER NESSA SITUAÇÃO !!! Favor verificar !!!");
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show("ERRO NO MÓDULO 11 - PARTE 2 !!!\n" + ex.Message);
            }
        }


        public string mod11_base7(string carteira, string nosso_numero)
        {

            string n = nosso_numero.PadLeft(11, '0');
            n = carteira + n;
            int operador = 2;
            int soma = 0;
            int resto;
            string digito;
            for (int contador = 0; contador < n.Length; contador++)
            {
                soma = soma + (Convert.ToInt32(n.Substring(contador, 1)) * operador);
                operador = operador - 1;
                if (operador == 1)
                {
                    operador = 7;
                }
            }
            resto = soma % 11;
            digito = (11 - resto).ToString();
            if (digito == "10")
            {
                digito = "P";
            }
            if (resto == 0)
            {
                digito = "0";
            }
            return digito;
        }
        void intercalado_25(string cod_barras)
        {
            barra_impressa = string.Empty;
            string nov1 = "#$%&'()*+,-./0123456789:;<=>?@ABCDEFGHIJKLMNOPQRSTUVWXYZ[\\]^_`abcdefghijklmnopqrstuvwxyz{|}~ÄÅÇÉÑÖÜá";

            try
            {
                for (int n = 0; n < cod_barras.Length; n += 2)
                    barra_impressa += nov1.Substring((int)Convert.ToInt16(cod_barras.Substring(n, 2)), 1);
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show("Problemas ao montar codigo de barras !!!\n\n" + ex.Message,
                    "ERRO !!!", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                mensagem_erro = "Problemas ao montar codigo de barras";
            }

            barra_impressa = "!" + barra_impressa + "\"";
        }
    }
}
