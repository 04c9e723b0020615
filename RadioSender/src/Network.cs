using System;
using System.IO;
using System.Net;
using System.Text.RegularExpressions;
using System.Threading;
using RadioSender.Properties;

namespace RadioSender
{
    static class Network
    {
        /// <summary>
        /// Sends one punch to the race web server (runs on its own thread). state holds card, station
        /// time, server address, server port, control number, type and the try count, in that order.
        /// The type picks the page: finish.html, start.html, clear.html, check.html, else
        /// radiotime.html with the control as point. A failed send is tried again up to three times
        /// when TRY_AGAIN is set; an error is logged unless IGNORE_ERRORS is set.
        /// </summary>
        internal static void sendPunchToWebserver(object state)
        {
            object[] p = (object[])state;
            int card = (int)p[0];
            string tempo = (string)p[1];
            int punto = (int)p[4];
            int tipo = (int)p[5];
            int tentativo = (int)p[6];
            try
            {
                // An address chosen from the network list reads "ip (name)".
                string server = ((string)p[2] ?? "").Split(' ')[0];
                if (server == "" || string.IsNullOrEmpty((string)p[3]))
                    throw new MissingParametersException();
                if (card <= 0)
                    throw new CardNotValidException();
                string pagina = tipo == 4 ? "finish" : tipo == 3 ? "start" : tipo == 7 ? "clear" : tipo == 10 ? "check" : "radiotime";
                // The web server reads the query unescaped; the time holds only digits, '.', ':' and ','.
                string url = "http://" + server + ":" + p[3] + "/" + pagina + ".html?card=" + card + "&time=" + tempo
                    + (pagina == "radiotime" ? "&point=" + punto : "");
                var req = WebRequest.Create(url);
                req.Timeout = 7000;
                string risposta;
                using (var res = req.GetResponse())
                    risposta = new StreamReader(res.GetResponseStream()).ReadToEnd();
                // The server answers "Ok", as the heading of a small page, or what is wrong; for the
                // finish of an athlete of the open race it adds ";name;club;nation;time".
                if (Regex.Replace(risposta, "<[^>]*>", "").Trim().Split(';')[0] != "Ok")
                    throw new NotValidServerResponseException();
                Passaggio inviato = Program.MainForm.passaggi.Find(x => x.Equals(new Passaggio(DateTime.Now, tempo, punto, tipo, card)));
                if (inviato != null)
                    inviato.inviato = true;
            }
            catch (Exception ex)
            {
                if (Settings.Default.TRY_AGAIN && tentativo < 3 && !(ex is MissingParametersException || ex is CardNotValidException))
                {
                    Thread.Sleep(1000 * tentativo);
                    p[6] = tentativo + 1;
                    sendPunchToWebserver(p);
                }
                else if (!Settings.Default.IGNORE_ERRORS)
                {
                    string motivo = ex is MissingParametersException ? "indirizzo del server mancante" : ex is CardNotValidException ? "callero non valido"
                        : ex is NotValidServerResponseException ? "risposta non valida del server" : ex.Message;
                    Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore invio a Obterex del passaggio " + card + " alle " + tempo + ": " + motivo });
                }
            }
        }
    }
}
