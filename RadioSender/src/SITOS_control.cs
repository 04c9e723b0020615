/*
 * Reads punches from the Sportident SOAP service through one shared StampsPortClient and passes
 * each one to Passaggio.HandlePassaggio with source "SITOS". CreateClient builds that client with
 * the api key in an SI_Verification address header. CollegamentoSiTos and TestSiTos rebuild it
 * only when the key differs, then ask for the event name to check access. CollegamentoSiTos then
 * picks a starting offset and, while the form's SiTosConnectionActive flag is true, loops on
 * ScaricaPassaggiSiTos, which returns the next offset. Results go out as lines through
 * esitoCollegamentoDelegate, and SiTosErrorMsg turns service error codes into text.
 */
using RadioSender.SiSOAP3;
using System;
using System.Diagnostics;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.Threading;

namespace RadioSender
{
    static class SiTosControl
    {
        /// <summary>
        /// The client and the key it was built with are shared by every method here, so
        /// ScaricaPassaggiSiTos works only after CreateClient has run.
        /// </summary>
        static private StampsPortClient client;
        static private string clientApikey;

        /// <summary>
        /// Replaces any earlier client. The Apikey object is serialized as the content of a header
        /// named SI_Verification in the WS utility namespace and added to the endpoint address, so
        /// it travels with every call made through this client.
        /// </summary>
        static private void CreateClient(string apikey)
        {
            String name = "http://schemas.xmlsoap.org/ws/2002/07/utility";
            client = new StampsPortClient();
            clientApikey = apikey;
            var eab = new EndpointAddressBuilder(client.Endpoint.Address);
            Apikey apiklass = new Apikey { 
                apikey = apikey
            };
            eab.Headers.Add(AddressHeader.CreateAddressHeader("SI_Verification", name, apiklass));
            // EndpointAddress is immutable, so the built address has to be assigned back before
            // the header takes effect.
            client.Endpoint.Address = eab.ToEndpointAddress();
            client.Endpoint.Behaviors.Add(new AddressHeadersOnMono());
        }

        internal static void CollegamentoSiTos(Object[] state)
        {
            try //connessione
            {
                Program.MainForm.SiTosConnectionActive = true;
                long eventID = Int64.Parse((string)state[1]);
                string apikey = (string)state[0];

                // The client is made once and reused, and made again when another api key is given.
                if (client == null || clientApikey != apikey)
                    CreateClient(apikey);
                // The event-name call checks both key and event before polling. A nonzero
                // errorCode stops here with the mapped message; for example, 10 gives the
                // no-rights text.
                SelectEventNameByIdResponse res = client.SelectEventNameById(new SelectEventNameByIdRequest
                {
                    param0 = eventID
                });
                if(res.@return.errorCode != 0)
                {
                    Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Il server Sportident ha risposto ma c'è un errore: " + SiTosErrorMsg(res.@return.errorCode) });
                    return;
                }
                string eventName = res.@return.result;

                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Collegamento riuscito al server Sportident, evento: " + eventName ?? "" });

                SelectStampsCountResponse count = client.SelectStampsCount(new SelectStampsCountRequest
                {
                    param0 = eventID
                });
                int offsetID = 0; //se non dice di legegre dal passato mi setto il counter al livello corrente
                // When old data is not wanted, the stamp count becomes the starting offset, so the
                // first page begins after every stamp already stored; a count of 250 makes the
                // first request start at offset 250.
                if (!Program.MainForm.TOS_receive_old_data.Checked)
                {
                    offsetID = Int32.Parse(count.@return.result.ToString());
                }

                //delay max 10 s
                //delay handling, penso ci possano restare per sempre visto che è un thread, il ritardo massimo è di ~12s, con i ritardi che si accumulano 700+1000+7000 (un tipo non andava dal server per 7s)
                Stopwatch stopwatch = new Stopwatch();
                // Each sleep below is chosen from how long the last download took. The loop ends
                // when SiTosConnectionActive turns false, or when a call throws into one of the
                // catches below, which ends the thread.
                while (Program.MainForm.SiTosConnectionActive)
                {
                    stopwatch.Reset();
                    stopwatch.Start();
                    offsetID = ScaricaPassaggiSiTos(apikey, eventID, offsetID);
                    long elapsed = stopwatch.ElapsedMilliseconds;
                    if (elapsed < 500)
                    {
                        Thread.Sleep(500); //minimo 500ms prima di rifare la richiesta
                    }
                    else
                    {
                        if(elapsed < 2000)
                        {
                            Thread.Sleep(1000); //ritardo variabile da uno a 2s (max 3,5 se ci mette tutti i 2s della scaricaPassaggi)
                        }
                        else
                        {
                            if(elapsed > 10000)
                            {
                                Thread.Sleep(5000); //se la connessione è molto lenta lascio più tempo tra una richiesta e l'altra
                            }
                            else
                            {
                                Thread.Sleep(1500); //se ha impiegato più di 2s a scaricare (max 9), aspetto un tempo fisso?
                            }
                        }
                        
                    }
                }
            }
            catch (EndpointNotFoundException)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore: server Sportident irragiungibile" });
            }
            catch (TimeoutException)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore: server Sportident irragiungibile (timeout)" });
            }
            catch
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore generico server Sportident" });
            }
        }

        /// <returns>ritorna l'offset di partenza per la prossima chiamata</returns>
        internal static int ScaricaPassaggiSiTos(string apikey, long eventid, int offsetId)
        {
            // Asks for up to 1000 stamps starting at offsetId, using the shared client. On a
            // nonzero errorCode the same offset is returned, so the next cycle retries the same
            // page.
            var readable = client.SelectStampListFromEvent(new SelectStampListFromEventRequest
            {
                param0 = eventid,
                param1 = offsetId,
                param2 = 1000
            });
            if (readable.@return.errorCode != 0)
            {
                return offsetId;
            }
            // When the page has no items, processedStamps stays 0 and the offset is returned
            // unchanged.
            item[] stamplist = readable.@return.result.item;
            int processedStamps = 0;
            if (stamplist != null)
            {
                for (int i = 0; i < stamplist.Length; i++)
                {
                    item a = stamplist[i];
                    // Counted before the date check, so stamps skipped as not from today still
                    // advance the offset and are never fetched again.
                    processedStamps++;
                    // Item positions are 2 card, 3 station, 4 control, 10 "date time" text and 11
                    // milliseconds. An unboxing cast throws if a value is not an int, which ends
                    // polling through the caller's catch.
                    int cardNr = (int)a.Items[2];
                    int stationCode = (int)a.Items[3];
                    int controlCode = (int)a.Items[4];
                    if (Program.MainForm.TOS_check_date.Checked)
                    {
                        // Only the date part of Items[10], before its first space, is compared
                        // with today's local date in yyyy-MM-dd form.
                        string today = DateTime.Now.ToString("yyyy-MM-dd");
                        if (!((string)a.Items[10]).Split(' ')[0].Equals(today))
                        {
                            continue;
                        }
                    }
                    // The clock part after the space has ':' turned into '.', then the
                    // milliseconds are added, padded to three digits: "10:15:30" with 7 gives
                    // "10.15.30,007".
                    string time = ((string)a.Items[10]).Split(' ')[1].Replace(':', '.') + "," + a.Items[11].ToString().PadLeft(3, '0');

                    Passaggio.HandlePassaggio("SITOS", time, stationCode, controlCode, cardNr);
                }
            }
            // The whole page count is added, e.g. 1000 items read from offset 250 gives 1250 for
            // the next request.
            offsetId += processedStamps;
            return offsetId;
        }

        /// <summary>
        /// Endpoint, invalid-operation and timeout errors get their own message; any other exception
        /// is reported as a generic error.
        /// </summary>
        internal static void TestSiTos(Object[] state)
        {
            try //connessione
            {
                // Performs the same key and event check as the start of CollegamentoSiTos, with
                // state in the same order, but does not set SiTosConnectionActive or poll.
                string apikey = (string)state[0];
                long eventID = Int64.Parse((string)state[1]);

                if (client == null || clientApikey != apikey)
                    CreateClient(apikey);
                SelectEventNameByIdResponse res = client.SelectEventNameById(new SelectEventNameByIdRequest
                {
                    param0 = eventID
                });
                if (res.@return.errorCode != 0)
                {
                    Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Il server Sportident ha risposto ma c'è un errore: " + SiTosErrorMsg(res.@return.errorCode) });
                    return;
                }

                string eventName = res.@return.result;

                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Collegamento riuscito al server Sportident, evento: " + eventName ?? "" });
            }
            catch (EndpointNotFoundException)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore: server Sportident irragiungibile" });
            }
            catch (InvalidOperationException)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore: server Sportident irragiungibile: InvalidOperationException" });
            }
            catch (TimeoutException)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore: server Sportident irragiungibile (timeout)" });
            }
            catch
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore generico server Sportident" });
            }
        }

        /// <summary>
        /// Only the even codes 0 to 10 have their own text; any other value gives the unknown-error
        /// text.
        /// </summary>
        internal static string SiTosErrorMsg(int code)
        {
            switch (code)
            {
                case ((0)):
                    return "ERROR_SUCCESS";
                case ((2)):
                    return "ERROR_INVALID_PARAMETER";
                case ((4)):
                    return "Evento non valido o non esistente";
                case ((6)):
                    return "ERROR_OFFSET_OUT_OF_RANGE";
                case ((8)):
                    return "ERROR_COUNT_OUT_OF_RANGE";
                case ((10)):
                    return "Non hai i diritti per leggere questo evento";
                default:
                    return "Errore sconosciuto";
            }
        }
    }

    /// <summary>
    /// Its single public field is what gets serialized into the SI_Verification header.
    /// </summary>
    public class Apikey
    {
        public string apikey;
    }
}
