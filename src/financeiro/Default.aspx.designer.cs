namespace Financeiro
{
    public partial class Default
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm frmPrincipal;

        protected global::System.Web.UI.WebControls.Label lblResultado;

        protected global::System.Web.UI.WebControls.TextBox txtData;

        protected global::System.Web.UI.WebControls.TextBox txtValor;

        protected global::System.Web.UI.WebControls.DropDownList drpCredor;

        protected global::System.Web.UI.WebControls.RadioButtonList rbTipo;

        protected global::System.Web.UI.WebControls.TextBox txtObs;

        protected global::System.Web.UI.WebControls.Button btnCadastrar;

        protected global::System.Web.UI.HtmlControls.HtmlGenericControl divResultado;

        protected global::System.Web.UI.WebControls.DropDownList drpPesquisa;

        protected global::System.Web.UI.WebControls.GridView grdResultado;
    }
}
