/*
 * Collects context about a failure and mails it as an HTML report. The context is the module,
 * sub-module, action, log message, query text and name/value parameters. The report also carries
 * the exception's message, type, source and stack trace. Callers create an instance, set whichever
 * properties apply, add parameters through Parametros, and then call NotificarErroCritico.
 * Delivery goes through Email.EnviaEmail, with the sender and recipients taken from the
 * Email_ErroDe and Email_ErroPara settings.
 */
namespace ElsaTia.Infra
{
    using Financeiro.Classes;
    using System;
    using System.Collections;
    using System.Configuration;
    using System.Text;

    public class Erros
    {
        /// <summary>
        /// Each of these text fields appears in the report only when it is neither null nor empty.
        /// </summary>
        private string _modulo;
        private string _subModulo;
        private string _acao;
        private string _mensagemLog;
        private string _query;
        /// <summary>
        /// Created in the constructor and exposed read-only. Callers add to this one collection and
        /// never replace it, so the report sees everything added before NotificarErroCritico runs.
        /// </summary>
        private ColecaoParametro _objColecaoParametro;
        ///
        /// Retorna ou define o módulo em que o erro ocorreu
        ///
         public string modulo
        {
            get
            {
                return _modulo;
            }
            set
            {
                _modulo = value;
            }
        }
        ///
        /// Retorna ou define o sub-módulo em que o erro ocorreu
        /// 
        public string subModulo
        {
            get
            {
                return _subModulo;
            }
            set
            {
                _subModulo = value;
            }
        }

        ///
        ///Retorna ou define a ação em que ocorreu o erro
        ///
        public string acao
        {
            get
            {
                return _acao;
            }
            set
            {
                _acao = value;
            }
        }

        ///
        ///Retorna ou define a mensagem do erro a ser logada
        ///
        public string mensagemLog
        {
            get
            {
                return _mensagemLog;
            }
            set
            {
                _mensagemLog = value;
            }
        }

        ///
        ///Retorna ou define a query que está com erro
        ///
        public string query
        {
            get
            {
                return _query;
            }
            set
            {
                _query = value;
            }
        }

         ///
        ///Coleção de parâmetros que estão sendo usados no instante da ocorrência do erro
        ///
        public ColecaoParametro Parametros
        {
            get
            {
                return _objColecaoParametro;
            }
        }

          ///
        ///Construtor que inicializa a parâmetros
        ///
        public Erros()
        {
            _objColecaoParametro = new ColecaoParametro();
        }
        ///
        ///Handler para erros críticos que provocarão envio de email
        ///
        public void NotificarErroCritico(Exception _erro)
        {
            // The exception's own details are read first, and they always appear in the report,
            // unlike the optional context fields.
            string mensagem = _erro.Message;
            string source = _erro.Source;
            string stackTrace = _erro.StackTrace;
            string tipoErro = _erro.GetType().ToString();
            //Envia e-mail
            try
            {
                // The body is one outer table 681 pixels wide holding three inner tables: the
                // context set on this object, the exception itself, and an empty spacer block.
                StringBuilder strHTMLBody = new StringBuilder();
                strHTMLBody.Append("<table cellpadding=0 cellspacing=0 width=681 style='font-family:Arial'>");
                strHTMLBody.Append("<tr><td style='font-size:18px;font-weight:bold;padding-bottom:1px;border-bottom:solid 1px #999999'>Detalhes do erro</td></tr>");
                strHTMLBody.AppendFormat("<tr><td style='font-size:10px;color:#333333;padding:0px 0px 10px 1px'>Erro gerado em: {0} às {1}</td></tr>", DateTime.Now.ToLongDateString(), DateTime.Now.ToLongTimeString());

                strHTMLBody.Append("<tr><td valign=top>");
                strHTMLBody.Append("<table cellspacing=0 cellpadding=0 width=100% border=0 style='font-size:12px;padding-left:2px;font-family:Arial'>");
                strHTMLBody.Append("<tr><td style='font-weight:bold;padding:3px 0px 1px 2px;' bgcolor=#f7f7f7>LOG</td></tr>");
                // Each optional row is written only when its field has text, and the values go
                // into the markup as given.
                if (!string.IsNullOrEmpty(_mensagemLog))
                    strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Mensagem:</strong><br>{0}</td></tr>", _mensagemLog);
                if (!string.IsNullOrEmpty(_modulo))
                    strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Módulo:</strong><br>{0}</td></tr>", _modulo);
                if (!string.IsNullOrEmpty(_subModulo))
                    strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Sub-Módulo:</strong><br>{0}</td></tr>", _subModulo);
                if (!string.IsNullOrEmpty(_acao))
                    strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Ação:</strong><br>{0}</td></tr>", _acao);
                if (!string.IsNullOrEmpty(_query))
                    strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Query:</strong><br>{0}</td></tr>", _query);

                //Parâmetros
                if (_objColecaoParametro.Count > 0)
                {
                    strHTMLBody.Append("<tr><td style='padding-top:5px'><strong>Parâmetros:</strong>");
                    // Parameters are listed in the order they were added, one "name: value" line
                    // each, with Count - 1 as the last index. For example, a parameter built from
                    // "id" and "5" prints as "id: 5".
                    for (int i = 0; i <= _objColecaoParametro.Count - 1; i++)
                    {
                        strHTMLBody.AppendFormat("<br>{0}: {1}", _objColecaoParametro[i].nome, _objColecaoParametro[i].valor);
                    }
                    strHTMLBody.Append("</td></tr>");
                }

                // The name of the machine running the code is added whenever it is available.
                if (!string.IsNullOrEmpty(Environment.MachineName))
                {
                    strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Computador:</strong><br>{0}</td></tr>", Environment.MachineName);
                }
                strHTMLBody.Append("<tr><td style='height:10px'></td></tr>");
                strHTMLBody.Append("</table>");
                strHTMLBody.Append("</td></tr>");


                strHTMLBody.Append("<tr><td valign=top>");
                strHTMLBody.Append("<table cellspacing=0 cellpadding=0 width=100% border=0 style='font-size:12px;padding-left:2px;font-family:Arial'>");
                strHTMLBody.Append("<tr><td style='font-weight:bold;padding:3px 0px 1px 2px' bgcolor=#f7f7f7>EXCEÇÃO GERADA (SYSTEM.EXCEPTION)</td></tr>");
                strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Mensagem:</strong><br>{0}</td></tr>", mensagem);
                strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Tipo:</strong><br>{0}</td></tr>", tipoErro);
                strHTMLBody.AppendFormat("<tr><td style='padding-top:5px'><strong>Origem:</strong><br>{0}</td></tr>", source);
                // Occurrences of "vb:line" in the trace are wrapped in bold crimson. If StackTrace
                // is null, as on an exception that was never thrown, the ToString call throws
                // here.
                strHTMLBody.Append("<tr><td style='padding-top:5px'><strong>Stack trace:</strong><br>" + stackTrace.ToString().Replace("vb:line", "<strong style='color:crimson'>vb:line</strong>") + "</td></tr>");
                strHTMLBody.Append("<tr><td style='height:10px'></td></tr>");
                strHTMLBody.Append("</table>");
                strHTMLBody.Append("</td></tr>");

                strHTMLBody.Append("<tr><td valign=top>");
                strHTMLBody.Append("<table cellspacing=0 cellpadding=0 width=100% border=0 style='font-size:12px;padding-left:2px;font-family:Arial'>");
                strHTMLBody.Append("<tr><td style='height:10px'></td></tr>");
                strHTMLBody.Append("</table>");
                strHTMLBody.Append("</td></tr>");
                strHTMLBody.Append("</table>");
                // The boolean result is not checked, so a failed delivery ends this method
                // normally. Email_ErroPara may list several addresses separated by ';', because
                // EnviaEmail splits on it.
                Email.EnviaEmail("[Projeto Savings] Erro crítico", ConfigurationManager.AppSettings["Email_ErroDe"], ConfigurationManager.AppSettings["Email_ErroPara"], true, strHTMLBody);
            }
            catch (Exception)
            {
                // Exceptions raised while building the report are passed on unchanged, so a
                // caller's catch block that reports an error can itself throw.
                throw;
            }
        }

        ///
        ///Classe Parametro, identifica através das suas propriedades o nome do parâmetro e seu respectivo valor
        ///
        public class Parametro
        {
            /// <summary>
            /// Both fields are set once by the constructor and have no setters, so a parameter
            /// cannot change after it is added.
            /// </summary>
            private string _nome;
            private string _valor;

            ///
            ///Retorna o nome do parâmetro que está sendo usado no momento da ocorrência do erro
            ///
            public string nome
            {
                get
                {
                    return _nome;
                }
            }
            ///
            ///Retorna o valor do parâmetro que está sendo usado no momento da ocorrência do erro
            ///
            public string valor
            {
                get
                {
                    return _valor;
                }
            }
            ///
            ///Construtor da classe parâmetro, que popula suas próprias propriedades
            ///
            public Parametro(string _sNome, string _sValor)
            {
                this._nome = _sNome;
                this._valor = _sValor;
            }
        }
        ///
        ///Coleção de objetos da classe parâmetro
        ///
        public class ColecaoParametro : System.Collections.CollectionBase
        {
            ///
            ///Indexador de objetos Parâmetro
            ///
            public Parametro this[int _indice]
            {
                get
                {
                    // The stored item is cast back to Parametro, and an index outside 0 to Count -
                    // 1 throws.
                    return (Parametro)List[_indice];
                }
            }
            ///
            ///Adiciona um parâmetro à coleção
            ///
            public void Add(Parametro objParametro)
            {
                // Duplicate names are kept as separate entries, and every one of them appears in
                // the report.
                List.Add(objParametro);
            }
        }
    }
}
