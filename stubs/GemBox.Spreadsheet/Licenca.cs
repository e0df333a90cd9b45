// Stand-in for the GemBox.Spreadsheet library: its licence gate. No key is accepted here; the gate stays closed
// for the program, and only a test may open it through SpreadsheetInfo.MarcarLicenciadoParaTeste().
using System;
using System.ComponentModel;

namespace GemBox.Spreadsheet
{
    public static class SpreadsheetInfo
    {
        private static volatile bool _licenciado;

        /// <summary>Refuses every key: this stand-in has no valid key and makes none.</summary>
        public static void SetLicense(string licenseKey)
        {
            throw new LicenseException(typeof(ExcelFile), null,
                "Chave de licença recusada: o substituto de GemBox.Spreadsheet não aceita chaves.");
        }

        /// <summary>FOR TESTS ONLY: marks the library as licensed so a test can run workbook operations.
        /// The program never calls this.</summary>
        public static void MarcarLicenciadoParaTeste()
        {
            _licenciado = true;
        }

        /// <summary>FOR TESTS ONLY: closes the licence gate again.</summary>
        public static void DesmarcarLicenciadoParaTeste()
        {
            _licenciado = false;
        }

        internal static void ExigirLicenca()
        {
            if (!_licenciado)
                throw new LicenseException(typeof(ExcelFile), null,
                    "GemBox.Spreadsheet não está licenciado: a operação com a planilha foi recusada.");
        }
    }
}
