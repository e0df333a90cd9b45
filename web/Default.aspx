<%@ Page Language="C#" AutoEventWireup="true" CodeBehind="Default.aspx.cs" Inherits="Financeiro.Default" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Contas</title>
</head>
<body>
    <form id="frmPrincipal" runat="server">
        <asp:Label ID="lblResultado" runat="server" Visible="false" />
        <p>Data: <asp:TextBox ID="txtData" runat="server" /></p>
        <p>Valor: <asp:TextBox ID="txtValor" runat="server" /></p>
        <p>Credor: <asp:DropDownList ID="drpCredor" runat="server" /></p>
        <asp:RadioButtonList ID="rbTipo" runat="server">
            <asp:ListItem Text="Entrada" Value="Entrada" />
            <asp:ListItem Text="Retirada" Value="Retirada" />
        </asp:RadioButtonList>
        <p>Obs: <asp:TextBox ID="txtObs" runat="server" /></p>
        <asp:Button ID="btnCadastrar" runat="server" Text="Cadastrar" OnClick="btnCadastrar_Click" />
        <p>Pesquisa: <asp:DropDownList ID="drpPesquisa" runat="server" AutoPostBack="true" OnSelectedIndexChanged="drpPesquisa_SelectedIndexChanged" /></p>
        <div id="divResultado" runat="server" ViewStateMode="Disabled">
            <asp:GridView ID="grdResultado" runat="server" ViewStateMode="Enabled" AutoGenerateColumns="false" ShowFooter="true" AllowPaging="true"
                OnRowDataBound="grdResultado_RowDataBound" OnRowEditing="grdResultado_RowEditing"
                OnRowCancelingEdit="grdResultado_RowCancelingEdit" OnRowDeleting="grdResultado_RowDeleting"
                OnRowUpdating="grdResultado_RowUpdating" OnPageIndexChanging="grdResultado_PageIndexChanging">
                <Columns>
                    <asp:TemplateField HeaderText="ID">
                        <ItemTemplate><asp:Label ID="lblIDConta" runat="server" Text='<%# Bind("IDCONTA") %>' /></ItemTemplate>
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="Data">
                        <ItemTemplate><%# Eval("DATA", "{0:d}") %></ItemTemplate>
                        <EditItemTemplate><asp:TextBox ID="txtDataGrid" runat="server" /></EditItemTemplate>
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="Credor">
                        <ItemTemplate><%# Eval("NOME") %></ItemTemplate>
                        <EditItemTemplate><asp:DropDownList ID="drpNomeGrid" runat="server" /></EditItemTemplate>
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="Tipo">
                        <ItemTemplate><%# Eval("TIPO") %></ItemTemplate>
                        <EditItemTemplate><asp:DropDownList ID="drpTipoGrid" runat="server" /></EditItemTemplate>
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="Valor">
                        <ItemTemplate><asp:Label ID="lblValor" runat="server" /></ItemTemplate>
                        <EditItemTemplate><asp:TextBox ID="txtValorGrid" runat="server" /></EditItemTemplate>
                        <FooterTemplate><asp:Label ID="lblTotalGrid" runat="server" /></FooterTemplate>
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="Obs">
                        <ItemTemplate><%# Eval("OBS") %></ItemTemplate>
                        <EditItemTemplate><asp:TextBox ID="txtObsGrid" runat="server" /></EditItemTemplate>
                    </asp:TemplateField>
                    <asp:CommandField ShowEditButton="true" ShowDeleteButton="true" />
                </Columns>
            </asp:GridView>
        </div>
    </form>
</body>
</html>
