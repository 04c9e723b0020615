/*
 * Queues timing records and posts them, one at a time and oldest first, to the WebServer address
 * on background threads. AddTime appends to the shared Datas list and starts a worker only when
 * InProgess is clear. SendTh reads the head record and tries ORHttpServer.SendCalleRoInSync up to
 * Max times. On success, Remove drops the head and starts a new thread for the next record. When
 * every attempt fails, ErrorServer is raised with the last message, and the record stays queued.
 */
using Obterex.Engine;
using Obterex.Engine.Dati;
using System;
using System.Net;
using System.Threading;
using System.Collections.Generic;
using System.Web;
namespace Obterex.Net{
    public class CalleroResults{
        public delegate void DErrorServer(string message);
        /// <summary>
        /// Raised with the last error message once the head record has used up its attempts or an
        /// exception stopped the send loop.
        /// </summary>
        public event DErrorServer ErrorServer;
        private int Max=5;
        private List<DatiSITempi> Datas;
        private int Retry;
        public string WebServer{ get; set; }
        public bool BloccaInvioDatiServer{ get; set; }
        /// <summary>
        /// Set while a worker is sending; AddTime, which checks it under the lock, starts no new
        /// worker while it is set.
        /// </summary>
        private bool InProgess;
        private string Message="";
        public int Queue{
            get{
                lock (Datas){
                    return Datas.Count;
                }
            }
        }
        public CalleroResults(string webserver, int max, bool bloccaDopoErrore){
            WebServer=webserver;
            Max=max;
            BloccaInvioDatiServer=bloccaDopoErrore;
            Datas=new List<DatiSITempi>();
        }
        /// <summary>
        /// The record is added under the lock, so a running worker picks it up later through
        /// Remove; a new thread starts only when InProgess was clear.
        /// </summary>
        public void AddTime(DatiSITempi tempi){
            lock (Datas){
                Datas.Add(tempi);
                if (InProgess) return;
                InProgess=true;
            }
            StartThead();
        }
        /// <summary>
        /// Starts a worker without checking InProgess, resuming from the record left at the head of
        /// the queue, e.g. after sending was held by BloccaInvioDatiServer.
        /// </summary>
        public void Restart(){
            InProgess=false;
            Retry=0;
            StartThead();
        }
        public void Reset(){
            InProgess=false;
            lock (Datas){
                Datas.Clear();
            }
        }
        private void StartThead(){
            Thread thread=new Thread(SendTh);
            thread.Start();
        }
        private void SendTh(){
            DatiSITempi tempo;
            // The head is only read here, not removed, so a record that fails stays first and is
            // sent again on the next attempt.
            lock (Datas){
                if (Datas.Count <= 0){
                    InProgess=false;
                    return;
                }
                tempo=Datas[0];
            }
            InProgess=true;
            try{
                // With Max=5 and every call failing, there are five attempts about 500 ms apart
                // before Retry is reset to 0 and ErrorServer is raised.
                while (Retry < Max){
                    string response;
                    DatiErrore error=ORHttpServer.SendCalleRoInSync(WebServer, tempo.ToXml(), out response);
                    if (error == null){
                        Remove(response);
                        return;
                    }
                    Thread.Sleep(500);
                    Message=error.Messaggio;
                    Retry++;
                }
            }catch (Exception ex){
                Message=ex.Message;
                InProgess=false;
            }
            Retry=0;
            // When BloccaInvioDatiServer is true, InProgess stays set after a failure, so AddTime
            // only queues records until Restart is called.
            if (!BloccaInvioDatiServer)
                InProgess=false;
            OnErrorServer();
        }
        private void StartRetry(){
            Retry++;
            if (Retry == Max){
                OnErrorServer();
                return;
            }
            Thread.Sleep(500);
            InProgess=false;
            StartThead();
        }
        private void FinishWebRequest(IAsyncResult result){
            try{
                ((result.AsyncState as WebRequest)).GetRequestStream().Close();
                if (result.IsCompleted){
                    InProgess=false;
                    lock (Datas){
                        if (Datas.Count > 0)
                            Datas.RemoveAt(0);
                        if (Datas.Count > 0){
                            Retry=0;
                            Message="";
                            StartThead();
                        }
                    }
                }else 
                    StartRetry();
            }
            catch{
                StartRetry();
            }
        }
        private void OnErrorServer(){
            if (ErrorServer != null)
                ErrorServer(Message);
        }
        /// <summary>
        /// The response text is not used; after the head is dropped, Retry and Message are cleared
        /// and the next record gets its own thread.
        /// </summary>
        private void Remove(string response){
            try{
                lock (Datas){
                    if (Datas.Count > 0)
                        Datas.RemoveAt(0);
                    if (Datas.Count > 0){
                        Retry=0;
                        Message="";
                        StartThead();
                    }
                    else
                        InProgess=false;
                }
            }
            catch{
                StartRetry();
            }
        }
    }
}
