// Test helper: runs the screens on one UI thread with its own message loop, answers the message boxes
// they show (recording their texts), the file dialogs (with the paths queued in Arquivos) and the other
// windows opened with ShowDialog (handed to AoAbrir, then closed) so that none blocks a test, and reaches
// the screens' private members.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;

namespace Screens.Tests
{
    public static class Tela
    {
        private static Control alvo;
        private static readonly ManualResetEventSlim pronto = new ManualResetEventSlim();

        /// <summary>Texts of the message boxes shown so far.</summary>
        public static readonly List<string> Mensagens = new List<string>();

        /// <summary>Answers for the next message boxes (OK/Yes when empty).</summary>
        public static readonly ConcurrentQueue<DialogResult> Respostas = new ConcurrentQueue<DialogResult>();

        /// <summary>Paths the next file dialogs are given, as a user types them and clicks Open.</summary>
        public static readonly ConcurrentQueue<string> Arquivos = new ConcurrentQueue<string>();

        /// <summary>Sees each window a screen opens with ShowDialog before it is closed.</summary>
        public static Action<Form> AoAbrir;

        private static readonly object trava = new object();

        private static void Inicia()
        {
            lock (trava)
            {
                if (alvo != null) return;
                var t = new Thread(() =>
                {
                    var c = new Control();
                    c.CreateControl();
                    var h = c.Handle;
                    var timer = new System.Windows.Forms.Timer { Interval = 50 };
                    timer.Tick += (s, e) => FechaMensagens();
                    timer.Start();
                    alvo = c;
                    pronto.Set();
                    Application.Run();
                });
                t.SetApartmentState(ApartmentState.STA);
                t.IsBackground = true;
                t.Start();
                pronto.Wait();
            }
        }

        /// <summary>Runs the action on the UI thread and waits for it.</summary>
        public static void Executa(Action acao)
        {
            Inicia();
            Exception erro = null;
            alvo.Invoke((MethodInvoker)(() =>
            {
                try { acao(); } catch (Exception ex) { erro = ex; }
            }));
            if (erro != null) throw new Exception("Na tela: " + erro.Message, erro);
        }

        public static T Executa<T>(Func<T> f)
        {
            T r = default(T);
            Executa(() => { r = f(); });
            return r;
        }

        /// <summary>Lets the UI thread handle its pending messages.</summary>
        public static void Processa(int vezes = 5)
        {
            for (int i = 0; i < vezes; i++)
            {
                Executa(() => Application.DoEvents());
                Thread.Sleep(20);
            }
        }

        private static void FechaMensagens()
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            {
                var dialogo = Campo(f, "owner") as FileDialog;
                string arquivo;
                if (dialogo != null && f.Visible && Arquivos.TryDequeue(out arquivo))
                {
                    // Mono's file dialog form: the name goes into its file name box and Open is clicked.
                    ((ComboBox)Campo(dialogo, "fileNameComboBox")).Text = arquivo;
                    typeof(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.Instance | BindingFlags.NonPublic)
                        .Invoke(dialogo, new object[] { dialogo, EventArgs.Empty });
                    continue;
                }
                if (f.Modal && f.Visible && dialogo == null && f.GetType().Name != "MessageBoxForm")
                {
                    AoAbrir?.Invoke(f);
                    f.Close();
                    continue;
                }
                if (f.GetType().Name != "MessageBoxForm" || !f.Visible) continue;
                string texto = Campo(f, "msgbox_text") as string ?? f.Text;
                lock (Mensagens) Mensagens.Add(texto);
                DialogResult r;
                if (!Respostas.TryDequeue(out r))
                {
                    var botoes = Campo(f, "msgbox_buttons");
                    r = botoes != null && botoes.ToString().StartsWith("YesNo") ? DialogResult.Yes : DialogResult.OK;
                }
                f.DialogResult = r;
            }
        }

        /// <summary>Posts a left click to the control, as the mouse does: it runs in the message loop, under its error handler.</summary>
        public static void Clica(Control controle)
        {
            var xplat = typeof(Control).Assembly.GetType("System.Windows.Forms.XplatUI");
            var msg = typeof(Control).Assembly.GetType("System.Windows.Forms.Msg");
            var posta = xplat.GetMethod("PostMessage", BindingFlags.Static | BindingFlags.NonPublic | BindingFlags.Public, null, new[] { typeof(IntPtr), msg, typeof(IntPtr), typeof(IntPtr) }, null);
            IntPtr ponto = (IntPtr)((controle.Height / 2 << 16) | controle.Width / 2);
            posta.Invoke(null, new object[] { controle.Handle, Enum.ToObject(msg, 0x201), (IntPtr)1, ponto });
            posta.Invoke(null, new object[] { controle.Handle, Enum.ToObject(msg, 0x202), IntPtr.Zero, ponto });
        }

        public static string UltimaMensagem()
        {
            lock (Mensagens) return Mensagens.Count == 0 ? null : Mensagens[Mensagens.Count - 1];
        }

        public static void LimpaMensagens()
        {
            lock (Mensagens) Mensagens.Clear();
        }

        public static object Campo(object obj, string nome)
        {
            for (Type t = obj.GetType(); t != null; t = t.BaseType)
            {
                var f = t.GetField(nome, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic);
                if (f != null) return f.GetValue(obj);
            }
            return null;
        }

        public static T Campo<T>(object obj, string nome) { return (T)Campo(obj, nome); }

        public static void DefineCampo(object obj, string nome, object valor)
        {
            for (Type t = obj.GetType(); t != null; t = t.BaseType)
            {
                var f = t.GetField(nome, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic);
                if (f != null) { f.SetValue(obj, valor); return; }
            }
            throw new MissingFieldException(obj.GetType().Name, nome);
        }

        /// <summary>Calls a private method of the screen, as its event would.</summary>
        public static object Chama(object obj, string metodo, params object[] args)
        {
            var m = obj.GetType().GetMethod(metodo, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic);
            try { return m.Invoke(obj, args); }
            catch (TargetInvocationException ex) { System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw(); throw; }
        }
    }
}
