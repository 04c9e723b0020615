/*
 * Plays back the configured sequence of TV frames on a background thread, each frame shown from
 * its progress time for its view time, starting at a chosen offset. Play copies the frames and
 * StartReplay launches a thread. That thread polls once a second, compares the elapsed time since
 * StartTime with each frame's window, and sends screen changes to the UI dispatcher. Stop clears
 * ReplayInProgress, which ends the loop at its next check, and returns the position reached so a
 * later Play can resume from it. Logs collects messages for frames that cannot be built.
 */
using Obterex.Engine.Dati;
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using System.Windows;
using System.Windows.Media;

namespace Obterex.TV.Helpers
{
    public class Replay : BaseNotification
    {
        bool _ReplayInProgress = false;
        public bool ReplayInProgress
        {
            get
            {
                return _ReplayInProgress;
            }
            // Raises both notifications because ReplayStopped is derived from this flag.
            set
            {
                _ReplayInProgress = value;
                OnPropertyChanged("ReplayInProgress");
                OnPropertyChanged("ReplayStopped");
            }
        }

        public bool ReplayStopped
        {
            get
            {
                return !ReplayInProgress;
            }
        }

        /// <summary>
        /// The UTC start moved back by the start offset, so UtcNow minus StartTime is always the
        /// replay position.
        /// </summary>
        public DateTime StartTime { get; private set; }

        List<FrameTv> Frames = new List<FrameTv>();

        /// <summary>
        /// Only the thread stored here keeps looping, so starting a new replay makes any older loop
        /// exit at its next check.
        /// </summary>
        volatile System.Threading.Thread _ReplayThread;

        ObservableCollection<Log> Logs = new ObservableCollection<Log>();

        public Replay()
        {

        }

        public void Play(TimeSpan progressTime)
        {
            // The replay walks its own list, so changes to the configured list after Play do not
            // alter a running replay.
            Frames = new List<FrameTv>();
            Frames.AddRange(TVEngine.Instance.Configuration.Frames);

            // With no frames, no thread starts and ReplayInProgress is left unchanged.
            if (Frames.Count <= 0)
            {
                return;
            }

            StartReplay(progressTime);
        }

        /// <summary>
        /// A replay started at 30 s and stopped 20 s later returns 50 s.
        /// </summary>
        public TimeSpan Stop()
        {
            ReplayInProgress = false;

            return DateTime.UtcNow - StartTime;
        }
        

        /// <summary>
        /// Invoke blocks the replay thread until the UI thread has drawn the frame.
        /// </summary>
        void ExecuteFrame(FrameTv frame)
        {
            TVEngine.Instance.Dispatcher.Invoke(new Action(() =>
            {
                ExecuteFrameEx(frame);
            }));
        }

        void ExecuteFrameEx(FrameTv frame)
        {
            // Functions with no payload pass an empty argument array.
            object[] args = new object[] { };
            switch (frame.Function)
            {
                case TVFunction.Grid:
                case TVFunction.Result:
                    {
                        args = new object[5];
                        DatiCategoria categoria = MyEngine.Instance.Gara.GetCategoria(frame.Class1);
                        if (categoria == null)
                        {
                            Logs.Add(new Log(Colors.Red, MyEngine.Instance.LM.T("Categoria non trovata")));
                            return;
                        }

                        List<DatiAtleta> atleti = frame.Function == TVFunction.Grid
                            ? TVEngine.Instance.Gara.GetAtletiCategoria(categoria)
                            : TVEngine.Instance.Gara.GetPosizioni(categoria, frame.RaceTime);

                        // From is 1-based and the range is end-exclusive. From 1 selects rows 0 to
                        // 9, and From 11 selects rows 10 to 19.
                        int from = frame.From - 1;
                        int to = from + 10;
                        // A start beyond the list logs the count and returns without setting the
                        // race time or changing the screen.
                        if (from >= atleti.Count)
                        {
                            Logs.Add(new Log(Colors.Red, MyEngine.Instance.LM.T("Massimo atleti disponibili: {0}", atleti.Count)));
                            return;
                        }

                        // Arguments follow the order Screen.ShowResult reads them: category, from,
                        // to, replay flag, race time. Screen.ShowGrid uses only the first four.
                        args[0] = categoria;
                        args[1] = from;
                        args[2] = to;
                        args[3] = true;
                        args[4] = frame.RaceTime;
                    }
                    break;
                case TVFunction.ResultSplit:
                    break;
                case TVFunction.Podium:
                    break;
                case TVFunction.PodiumDouble:
                    break;
                case TVFunction.AthleteFinish:
                    {
                        args = new object[1];
                        List<DatiAtleta> res = new List<DatiAtleta>();
                        // Screen.ShowAthleteEx removes entries from the list it is given, so a new
                        // list keeps frame.Atleti intact.
                        res.AddRange(frame.Atleti);
                        args[0] = res;
                    }
                    break;
                case TVFunction.AthleteSplit:
                    // The split is taken at the frame's radio point, first pass.
                    args = new object[] { new List<DatiAtleta>(frame.Atleti), frame.Point, 0 };
                    break;
                case TVFunction.AthleteGrid:
                case TVFunction.AthleteName:
                    {
                        args = new object[1];
                        List<DatiAtleta> res = new List<DatiAtleta>();
                        res.AddRange(frame.Atleti);
                        args[0] = res;
                    }
                    break;
                case TVFunction.Intro:
                    break;
                case TVFunction.Clear:
                    break;
            }

            // Every shown frame, including those without a payload, moves the race time to the
            // frame's own race time.
            TVEngine.Instance.SetRaceTime(frame.RaceTime);

            MainWindow.ShowScreen(frame.Function, args);
        }

        void ExecuteClear()
        {
            TVEngine.Instance.Dispatcher.Invoke(new Action(() =>
            {
                MainWindow.ShowScreen(TVFunction.Clear);
            }));
        }

        /// <summary>
        /// Returns the first frame whose window contains ts, otherwise the first frame starting at
        /// or after ts, otherwise null. With frames at 0 s (10 s view) and 30 s, ts = 15 s gives
        /// the 30 s frame.
        /// </summary>
        FrameTv GetFrame(TimeSpan ts)
        {
            foreach (FrameTv f in Frames)
            {
                if (ts >= f.ProgressTime && ts <= (f.ProgressTime + f.ViewTime))
                {
                    return f;
                }
            }

            foreach (FrameTv f in Frames)
            {
                if (ts <= f.ProgressTime)
                {
                    return f;
                }
            }

            return null;
        }

        /// <summary>
        /// Frames are matched by reference in the list, and the last frame yields null.
        /// </summary>
        FrameTv GetNextFrame(FrameTv currentFrame)
        {
            int idx = Frames.IndexOf(currentFrame);
            idx++;
            if (idx >= Frames.Count)
            {
                return null;
            }

            return Frames[idx];
        }

        void StartReplay(TimeSpan ts)
        {
            System.Threading.Thread t = new System.Threading.Thread(() =>
            {
                StartReplayEx(ts);
            });
            // The flag and the thread reference are set before Start, so the loop condition
            // already holds on the thread's first check.
            ReplayInProgress = true;
            _ReplayThread = t;
            t.Start();
        }

        void StartReplayEx(TimeSpan ts)
        {
            StartTime = DateTime.UtcNow;
            StartTime -= ts;

            // The screen is cleared first, so a start between frames shows nothing until the next
            // frame is due.
            ExecuteClear();

            FrameTv currentFrame = GetFrame(ts);
            if (currentFrame == null)
            {
                return;
            }

            // execFrame true means waiting for the frame's start; false means it is shown and
            // waiting for its end.
            bool execFrame = true;
            while (ReplayInProgress && _ReplayThread == System.Threading.Thread.CurrentThread)
            {
                TimeSpan time = DateTime.UtcNow - StartTime;
                if (execFrame)
                {
                    if (time >= (currentFrame.ProgressTime))
                    {
                        ExecuteFrame(currentFrame);
                        execFrame = false;
                    }
                }
                else
                {
                    if (time >= (currentFrame.ProgressTime + currentFrame.ViewTime))
                    {
                        currentFrame = GetNextFrame(currentFrame);
                        if (currentFrame == null)
                        {
                            ExecuteClear();
                            break;
                        }
                        else
                        {
                            // If the next frame is already due, continue skips the sleep so it is
                            // shown at once. Otherwise the screen is cleared for the gap.
                            if (time >= (currentFrame.ProgressTime))
                            {
                                execFrame = true;
                                continue;
                            }
                            else
                            {
                                ExecuteClear();
                                execFrame = true;
                            }
                        }
                    }
                }

                // The one-second poll means frames can start up to about a second late, and Stop
                // can take as long to end the loop.
                System.Threading.Thread.Sleep(1000);
            }
        }
    }
}
