/*
 * Queues items and sends them one at a time as HTTP GET requests to WebServer plus the item's
 * GetSendString. A background thread peeks at the head item and tries it up to Max times, 500 ms
 * apart. On success FinishWebRequest removes the item and starts a fresh thread for the next one.
 * When the attempts run out, ErrorServer is raised with the last exception message. The Datas lock
 * guards the queue. InProgess marks that a send thread owns the queue.
 */
#region Using directives

using Obterex.Engine.Attributes;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;
using System.Net;
using System.Threading;

#endregion

namespace Obterex.Net
{
    public class GenericSendData<T>
        where T : GenericData
    {
        /// <summary>
        /// Attempts per item before giving up and raising ErrorServer.
        /// </summary>
        private int Max = 5;
        private List<T> Datas;
        private string Message = "";
        /// <summary>
        /// Failed attempts for the current head item; set back to zero after a success or after
        /// giving up.
        /// </summary>
        private int Retry;
        private bool InProgess;
        public string WebServer { get; set; }

        /// <summary>
        /// When true, a failure keeps InProgess set, so queued items wait until Restart.
        /// </summary>
        public bool BloccaInvioDatiServer { get; set; }

        public int Queue
        {
            get
            {
                lock (Datas)
                {
                    return Datas.Count;
                }
            }
        }

        public delegate void DErrorServer(string message);

        public event DErrorServer ErrorServer;

        public GenericSendData(string webserver, int max, bool bloccaDopoErrore)
        {
            WebServer = webserver;
            Max = max;
            BloccaInvioDatiServer = bloccaDopoErrore;
            Datas = new List<T>();
        }

        public void AddData(T data)
        {
            lock (Datas)
            {
                Datas.Add(data);
                // Only one send thread runs while InProgess is set (checked and set under the
                // lock); each finished item starts the thread for the next.
                if (InProgess)
                    return;
                InProgess = true;
            }
            StartThead();
        }

        /// <summary>
        /// Starts a thread unconditionally, which resends the current head item with a fresh retry
        /// count.
        /// </summary>
        public void Restart()
        {
            InProgess = false;
            Retry = 0;
            StartThead();
        }

        /// <summary>
        /// Empties the queue; a request already in flight still completes and then finds nothing to
        /// remove.
        /// </summary>
        public void Reset()
        {
            InProgess = false;
            lock (Datas)
            {
                Datas.Clear();
            }
        }

        private void StartThead()
        {
            Thread th = new Thread(SendTh);
            th.Start();
        }

        /// <summary>
        /// The head item is only read here, not removed, so a failed send leaves it first in line
        /// for Restart.
        /// </summary>
        private void SendTh()
        {
            T actual;
            lock (Datas)
            {
                if (Datas.Count <= 0)
                {
                    InProgess = false;
                    return;
                }
                actual = Datas[0];
            }
            InProgess = true;
            try
            {
                // With Max 5 this makes up to five attempts, sleeping 500 ms after each failure,
                // about 2.5 s in total.
                while (Retry < Max)
                {
                    try
                    {
                        var client = new WebClient();
                        client.DownloadDataCompleted += OnDownloadDataCompleted;
                        CheckWebServer();
                        client.DownloadData(new Uri(string.Format("{0}{1}", WebServer, actual.GetSendString())));
                        // Called only after DownloadData returns without throwing, so only a
                        // completed request removes an item.
                        FinishWebRequest(actual);
                        return;
                    }
                    catch (Exception ex)
                    {
                        Message = ex.Message;
                    }
                    Thread.Sleep(500);
                    Retry++;
                }
            }
            catch (Exception ex)
            {
                Message = ex.Message;
                InProgess = false;
            }
            Retry = 0;
            if (!BloccaInvioDatiServer)
                InProgess = false;
            OnErrorServer();
        }

        private void StartRetry()
        {
            Retry++;
            if (Retry == Max)
            {
                OnErrorServer();
                return;
            }
            Thread.Sleep(500);
            InProgess = false;
            StartThead();
        }

        /// <summary>
        /// Removes the head, which SendTh only read. If items remain, a new thread starts with
        /// Retry and Message cleared. If none remain, InProgess is cleared under the lock, so the
        /// next AddData starts a thread.
        /// </summary>
        private void FinishWebRequest(T data)
        {
            try
            {
                lock (Datas)
                {
                    if (Datas.Count > 0)
                        Datas.RemoveAt(0);
                    if (Datas.Count > 0)
                    {
                        Retry = 0;
                        Message = "";
                        StartThead();
                    }
                    else
                        InProgess = false;
                }
            }
            catch
            {
                // A failure while advancing counts as one more attempt, and the thread is retried
                // after 500 ms.
                StartRetry();
            }
        }

        private void OnErrorServer()
        {
            if (ErrorServer != null)
                ErrorServer(Message);
        }

        private void OnDownloadDataCompleted(object sender, DownloadDataCompletedEventArgs e)
        {
        }

        /// <summary>
        /// Changes WebServer itself, so the slash is added only once.
        /// </summary>
        private void CheckWebServer()
        {
            if (!string.IsNullOrEmpty(WebServer) && !WebServer.EndsWith("/"))
                WebServer = string.Format("{0}/", WebServer);
        }
    }
}
