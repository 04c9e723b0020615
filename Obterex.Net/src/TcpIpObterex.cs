/*
 * Runs one shared TCP listener on the engine's configured ServerPort that registers update
 * clients, answers pings and broadcasts athlete updates. Each incoming message is parsed into a
 * DatiUpdate. A Register message stores an UpdateClient and broadcasts RegisterOk, and a Ping gets
 * a reply sent only to the sender. The Update methods fill a DatiUpdate from a DatiAtleta and pass
 * it to Send, which serializes it once and sends it to every registered client through TcpWrapper.
 */
using System;
using System.Collections.Generic;
using System.Net;
using Evnovo.Net;
using Obterex.Engine;
using Obterex.Engine.Dati;

namespace Obterex.Net{
    public class TcpIpObterex{
        /// <summary>
        /// The only instance, since the constructor is private.
        /// </summary>
        public static TcpIpObterex Instance=new TcpIpObterex();

        public TcpIp TcpWrapper { get; private set; }
        
        /// <summary>
        /// Keyed by UpdateClient.Name, so a client that registers again replaces its earlier entry.
        /// </summary>
        private Dictionary<string, UpdateClient> Clients = new Dictionary<string, UpdateClient>();

        private TcpIpObterex(){ }

        /// <summary>
        /// An existing wrapper is reused, but each call adds another MessageEvent subscription; the
        /// result is whatever OpenPort reports.
        /// </summary>
        public bool StartSocket(){
            if (TcpWrapper == null)
                TcpWrapper = new TcpIp();
            TcpWrapper.MessageEvent += OnMessageEvent;
            return TcpWrapper.OpenPort(MyEngine.Instance.Opzioni.ServerPort, false, false);
        }

        /// <summary>
        /// Only Register and Ping are handled; any other message type is ignored.
        /// </summary>
        private void OnMessageEvent(EndPoint client, string message){
            DatiUpdate dati = new DatiUpdate(message);
            switch (dati.Type){
                case NetUpdateType.Register:
                    UpdateClient updateClient = new UpdateClient(dati.Ip, dati.Port);
                    Clients[updateClient.Name] = updateClient;
                    // RegisterOk goes through Send, so it reaches every registered client,
                    // including the new one.
                    SendRegistrationComplete(dati.Ip);
                    break;
                case NetUpdateType.Ping:
                    SendPingResponse(dati.Ip, dati.Port);
                    break;
            }
        }

        private void Send(DatiUpdate update){
            string xml = update.ToXml();
            foreach (var client in Clients.Values){
                TcpIp client2=new TcpIp();
                TcpWrapper.SendAsync(client.Ip, client.Port, xml);
            }
        }
        
        public void UpdateStatus(DatiAtleta atleta){
            DatiUpdate dati = new DatiUpdate();
            dati.Type = NetUpdateType.Status;
            dati.MyId = atleta.MyId;
            dati.Time = atleta.TempoArrivo;
            dati.SJ = atleta.SubJudice;
            dati.Status = atleta.Situazione;
            Send(dati);
        }

        public void UpdateFinish(DatiAtleta atleta){
            DatiUpdate dati = new DatiUpdate();
            dati.Type = NetUpdateType.FinishLine;
            dati.MyId = atleta.MyId;
            dati.Time = atleta.TempoArrivo;
            dati.SJ = atleta.SubJudice;
            dati.Status = atleta.Situazione;
            Send(dati);
        }

        /// <summary>
        /// Sends the start time (TempoPartenza) and status; unlike the finish and status updates,
        /// SJ is not set.
        /// </summary>
        public void UpdateStartTime(DatiAtleta atleta){
            DatiUpdate dati = new DatiUpdate();
            dati.Type = NetUpdateType.StartTime;
            dati.MyId = atleta.MyId;
            dati.Time = atleta.TempoPartenza;
            dati.Status = atleta.Situazione;
            Send(dati);
        }

        public void UpdateRadioPoint(DatiAtleta atleta, int pointKey){
            DatiUpdate dati = new DatiUpdate();
            dati.Type = NetUpdateType.RadioPoint;
            dati.MyId = atleta.MyId;
            dati.RadioPoint = pointKey;
            // If the athlete has no time for pointKey, Time keeps its default and the update is
            // still sent.
            TimeSpan tempo;
            if (atleta.PuntiRadio.TryGetValue(pointKey, out tempo))
                dati.Time = tempo;
            Send(dati);
        }
        
        /// <summary>
        /// Carries only the type, with no athlete data.
        /// </summary>
        public void UpdateAll(){
            DatiUpdate dati = new DatiUpdate();
            dati.Type = NetUpdateType.UpdateAll;
            Send(dati);
        }
        
        private void SendRegistrationComplete(string clientAddress){
            DatiUpdate dati = new DatiUpdate();
            dati.Type = NetUpdateType.RegisterOk;
            // Ip holds the client's address as converted by IPUtils.GetCompatibleAddress, and Port
            // holds this listener's port.
            dati.Ip = IPUtils.GetCompatibleAddress(clientAddress);
            dati.Port = TcpWrapper.Port;
            Send(dati);
        }
        
        /// <summary>
        /// Replies straight to the sender's ip and port instead of broadcasting to the registered
        /// clients.
        /// </summary>
        private void SendPingResponse(string ip, int port){
            DatiUpdate dati = new DatiUpdate();
            dati.Type = NetUpdateType.PingResponse;
            TcpIp client = new TcpIp();
            TcpWrapper.SendAsync(ip, port, dati.ToXml());
        }
    }
}
