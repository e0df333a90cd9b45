// Mestre.Properties.Settings: the settings the screens read: the company (SettingEmpresa), the user
// (SettingUsuario), the company's CNPJ (SettingCnpj), the PostgreSQL connection and the banks' PIX service
// (PixBancoUrl; PixCertificado / PixCertificadoSenha: Banco do Brasil's client certificate).
using System.Configuration;

namespace Mestre.Properties
{
    /// <summary>
    /// Values typed as string, int and so on are read through the base class's indexer, which
    /// returns object, so each getter casts to the property's type. The user-scoped ones can be set
    /// and saved per user; the application-scoped ones have only a getter.
    /// </summary>
    public sealed class Settings : ApplicationSettingsBase
    {
        /// <summary>
        /// One instance, wrapped by Synchronized so calls from several threads take turns, is
        /// shared by every caller through Default.
        /// </summary>
        private static readonly Settings defaultInstance = (Settings)Synchronized(new Settings());

        public static Settings Default { get { return defaultInstance; } }

        /// <summary>
        /// With no saved value, the company is 1.
        /// </summary>
        [UserScopedSetting]
        [DefaultSettingValue("1")]
        public int SettingEmpresa
        {
            get { return (int)this["SettingEmpresa"]; }
            set { this["SettingEmpresa"] = value; }
        }

        /// <summary>
        /// The default is an empty string; callers still guard with ?? "" before binding it as a
        /// parameter.
        /// </summary>
        [UserScopedSetting]
        [DefaultSettingValue("")]
        public string SettingUsuario
        {
            get { return (string)this["SettingUsuario"]; }
            set { this["SettingUsuario"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("")]
        public string SettingCnpj
        {
            get { return (string)this["SettingCnpj"]; }
            set { this["SettingCnpj"] = value; }
        }

        /// <summary>
        /// It is read from the application's configuration; the default here applies only when none
        /// is set there.
        /// </summary>
        [ApplicationScopedSetting]
        [DefaultSettingValue("Host=127.0.0.1;Port=5433;Database=financeiro;Username=financeiro;Password=financeiro")]
        public string ConnectionString
        {
            get { return (string)this["ConnectionString"]; }
        }

        [ApplicationScopedSetting]
        [DefaultSettingValue("http://127.0.0.1:8095/")]
        public string PixBancoUrl
        {
            get { return (string)this["PixBancoUrl"]; }
        }

        /// <summary>
        /// With the empty default, PIX_Banco_Brasil finds no file, leaves oCertificado null and
        /// sets its error text.
        /// </summary>
        [ApplicationScopedSetting]
        [DefaultSettingValue("")]
        public string PixCertificado
        {
            get { return (string)this["PixCertificado"]; }
        }

        [ApplicationScopedSetting]
        [DefaultSettingValue("")]
        public string PixCertificadoSenha
        {
            get { return (string)this["PixCertificadoSenha"]; }
        }
    }
}
