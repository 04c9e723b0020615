/*
 * Keeps a streaming HTTP GET open to a server-sent events endpoint and turns each complete event
 * into a StationSseMessage. Start runs ReceiveMessages on the thread pool. That loop sends the
 * request, raises ConnectionOpened once headers arrive, and gathers "data: " lines until a blank
 * line. It hands the joined text to ProcessMessage, which raises MessageReceived only for station
 * punch messages. Failures raise ConnectionError and retry after three seconds, and cancellation
 * from Stop or Dispose ends the loop.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Http;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using Newtonsoft.Json;

namespace Obterex.LiveCenter
{
    public class LearnjoySseClient : IDisposable
    {
        private readonly HttpClient _httpClient;
        private readonly string _endpoint;
        private CancellationTokenSource _cancellationTokenSource;
        private Task _receiveTask;
        private bool _isDisposed;

        public event EventHandler<StationSseMessage> MessageReceived;
        public event EventHandler ConnectionOpened;
        public event EventHandler<string> ConnectionError;

        public bool IsConnected { get; private set; }
        public List<string> FilterDevices { get; private set; } = new List<string>();

        public LearnjoySseClient(string endpoint, string deviceFilter)
        {
            SetFilterDevices(deviceFilter);

            _endpoint = endpoint ?? throw new ArgumentNullException(nameof(endpoint));
            _httpClient = new HttpClient();
            // The event stream has no natural end, so the default 100-second HttpClient timeout
            // would cut an open connection.
            _httpClient.Timeout = Timeout.InfiniteTimeSpan; // Infinite timeout per SSE
        }

        public void Start()
        {
            // IsConnected only becomes true after the headers arrive, so a receive loop that is
            // still running and not cancelled is also checked before launching another.
            if (IsConnected || (_receiveTask != null && !_receiveTask.IsCompleted
                && _cancellationTokenSource != null && !_cancellationTokenSource.IsCancellationRequested))
                return;

            // The loop captures this local source's token, so a later Start that replaces
            // _cancellationTokenSource does not change the token an already running loop watches.
            var cts = new CancellationTokenSource();
            _cancellationTokenSource = cts;
            _receiveTask = Task.Run(async () => await ReceiveMessages(cts.Token));
        }

        public void Stop()
        {
            // After Dispose the source is disposed, and calling Cancel on it would throw
            // ObjectDisposedException.
            if (_isDisposed)
                return;

            _cancellationTokenSource?.Cancel();
            IsConnected = false;
        }

        /// <summary>
        /// Replaces the list with the semicolon-separated entries exactly as given: "A;B;;C" yields
        /// A, B, an empty entry and C, while a null or empty filter leaves the list empty.
        /// </summary>
        public void SetFilterDevices(string filter)
        {
            FilterDevices.Clear();
            if (string.IsNullOrEmpty(filter))
                return;
            
            var temp = filter.Split(';');
            if (temp == null || temp.Length == 0)
                return;

            FilterDevices.AddRange(temp);

        }

        private async Task ReceiveMessages(CancellationToken cancellationToken)
        {
            // Each pass is one connection attempt. When the server closes the stream normally,
            // ReadLineAsync returns null and a new request is sent at once, without the
            // three-second wait used after errors.
            while (!cancellationToken.IsCancellationRequested)
            {
                try
                {
                    using (var request = new HttpRequestMessage(HttpMethod.Get, _endpoint))
                    {
                        request.Headers.Add("Accept", "text/event-stream");
                        request.Headers.Add("Cache-Control", "no-cache");

                        // ResponseHeadersRead makes SendAsync return as soon as headers arrive
                        // instead of buffering a body that never ends.
                        using (var response = await _httpClient.SendAsync(request, HttpCompletionOption.ResponseHeadersRead, cancellationToken))
                        {
                            response.EnsureSuccessStatusCode();
                            IsConnected = true;
                            ConnectionOpened?.Invoke(this, EventArgs.Empty);

                            using (var stream = await response.Content.ReadAsStreamAsync())
                            using (var reader = new StreamReader(stream, Encoding.UTF8))
                            {
                                
                                var dataBuffer = new StringBuilder();

                                string line;
                                while ((line = await reader.ReadLineAsync()) != null && !cancellationToken.IsCancellationRequested)
                                {
                                    // A whitespace-only line also ends an event, and an empty
                                    // buffer, as after an event with no data lines, is skipped.
                                    if (string.IsNullOrWhiteSpace(line))                                    
                                    {
                                        // Linea vuota = fine del messaggio
                                        if (dataBuffer.Length > 0)
                                        {
                                            ProcessMessage(dataBuffer.ToString().TrimEnd());
                                            dataBuffer.Clear();
                                        }
                                    }
                                    
                                    else if (line.StartsWith("data: ", StringComparison.OrdinalIgnoreCase))
                                    {
                                        // Only lines with the "data: " prefix in any case are
                                        // kept, so "data:" without a space and other fields are
                                        // ignored. Several data lines are joined with no
                                        // separator, so "data: {\"a\":" then "data: 1}" gives
                                        // {"a":1}.
                                        string data = line.Substring("data: ".Length);
                                        dataBuffer.Append(data);
                                    }
                                    
                                    
                                }
                            }
                        }
                    }
                }
                catch (OperationCanceledException)
                {
                    // Cancellation while sending or reading leaves the loop without raising
                    // ConnectionError.
                    break;
                }
                catch (Exception ex)
                {
                    IsConnected = false;
                    ConnectionError?.Invoke(this, $"Errore di connessione: {ex.Message}");

                    // Attesa prima della riconnessione
                    try
                    {
                        // The delay observes the token, so a Stop during the wait ends the loop
                        // instead of reconnecting.
                        await Task.Delay(3000, cancellationToken);
                    }
                    catch (OperationCanceledException)
                    {
                        break;
                    }
                }
            }

            IsConnected = false;
        }

        private void ProcessMessage(string jsonData)
        {
            try
            {
                var message = JsonConvert.DeserializeObject<StationSseMessage>(jsonData);
                if (message != null && message.IsValidPunchMessage)
                {
                    // Handlers run on the receive thread inside this try, so an exception they
                    // throw is reported through ConnectionError and reading continues.
                    MessageReceived?.Invoke(this, message);
                }
            }
            catch (JsonException jsonEx)
            {
                ConnectionError?.Invoke(this, $"Errore nel parsing JSON: {jsonEx.Message}");
            }
            catch (Exception ex)
            {
                ConnectionError?.Invoke(this, $"Errore nell'elaborazione del messaggio: {ex.Message}");
            }
        }

        public void Dispose()
        {
            if (_isDisposed)
                return;

            Stop();
            // The token is already cancelled, and this gives the loop up to five seconds to leave
            // before its HttpClient is disposed.
            _receiveTask?.Wait(TimeSpan.FromSeconds(5));
            _httpClient?.Dispose();
            _cancellationTokenSource?.Dispose();
            _isDisposed = true;
        }
    }
}
