// Stand-in for the fiscal coupon printers (Daruma and Bematech ECF drivers). There is no printer here: each one is
// a text file in the program's folder (cupom_daruma.txt, cupom_bematech.txt) that receives, one line each, the
// commands the program sends (open a coupon with the buyer's CPF/CNPJ, cancel it). The printer counts as on when
// its file can be written; a coupon is open (StatusCupom "1") while the last command in the file opened one.
using System;
using System.IO;
using System.Linq;

namespace Mestre
{
    public abstract class CupomFiscal
    {
        public bool ligada;
        public bool parar;
        public string StatusCupom = "0";
        private readonly string arquivo;

        protected CupomFiscal(string nome)
        {
            arquivo = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cupom_" + nome + ".txt");
        }

        /// <summary>The file the printer's commands go to.</summary>
        public string Arquivo { get { return arquivo; } }

        protected void Envia(string comando)
        {
            File.AppendAllText(arquivo, DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") + " " + comando + Environment.NewLine);
        }

        public void VerificaImpressoraLigada()
        {
            try
            {
                using (new FileStream(arquivo, FileMode.Append, FileAccess.Write)) { }
                ligada = true;
            }
            catch (IOException) { ligada = false; }
            catch (UnauthorizedAccessException) { ligada = false; }
            parar = !ligada;
        }

        public void VerificaEstadoImpressora()
        {
            VerificaImpressoraLigada();
            string ultimo = File.Exists(arquivo) ? File.ReadAllLines(arquivo).LastOrDefault(l => l.Trim() != "") ?? "" : "";
            StatusCupom = ultimo.Contains(" ABRE CUPOM") ? "1" : "0";
        }

        public void AbreCupom(string cpf_cnpj)
        {
            Envia("ABRE CUPOM CPF/CNPJ=" + (cpf_cnpj ?? "").Trim());
        }

        public void cancelaCupom()
        {
            Envia("CANCELA CUPOM");
            StatusCupom = "0";
        }
    }

    public class DarumaCupom : CupomFiscal
    {
        public DarumaCupom() : base("daruma") { }

        /// <summary>Checks for an open linked (non-fiscal) receipt: the state of the printer.</summary>
        public void VerificaVinculado()
        {
            VerificaEstadoImpressora();
        }
    }

    public class BematechCupom : CupomFiscal
    {
        public BematechCupom() : base("bematech") { }

        /// <summary>Opens a coupon with the buyer's name and address (MFD printers).</summary>
        public void AbreCupomMFD(string cpf_cnpj, string nome, string endereco)
        {
            Envia("ABRE CUPOM CPF/CNPJ=" + (cpf_cnpj ?? "").Trim() + " NOME=" + nome + " ENDERECO=" + endereco);
        }
    }
}
