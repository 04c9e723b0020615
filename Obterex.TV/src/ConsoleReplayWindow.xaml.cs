/*
 * Window for editing a list of timed TV frames and replaying them. The frames live in the shared
 * TVEngine configuration list. Adding a frame or double-clicking one opens a FrameTvWindow dialog
 * and then re-sorts the list with OrdinaFrame; deleting removes the selected frame. Start plays
 * the Replay from CurrentTime and turns on a 200 ms timer that recomputes CurrentTime from the
 * Replay's start time, while Stop turns the timer off and keeps the position that Stop returns.
 * The window is its own DataContext, so bindings follow CurrentTime through PropertyChanged, and
 * closing the window stops the Replay.
 */
using Obterex.TV.Helpers;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Obterex.TV
{
    /// <summary>
    /// Logica di interazione per ConsoleReplayWindow.xaml
    /// </summary>
    public partial class ConsoleReplayWindow : Window, INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;

        public Replay Replay { get;private set; }
        TimeSpan _CurrentTime;
        public TimeSpan CurrentTime
        {
            get { return this._CurrentTime; }
            // Raising PropertyChanged here lets bindings to CurrentTime refresh after Stop or
            // after each timer tick.
            set { this._CurrentTime = value;OnPropertyChanged("CurrentTime"); }
        }
        /// <summary>
        /// Starts disabled; only the Start and Stop handlers switch it on and off.
        /// </summary>
        System.Timers.Timer Timer=new System.Timers.Timer();

        public ConsoleReplayWindow()
        {
            this.InitializeComponent();

            this.Load();
            this.DataContext = this;
            this.Closed += OnClosed;
            this.Replay = new Replay();
            this.Timer.Interval = 200;
            this.Timer.Elapsed += OnTimerElapsed;
            this.Timer.Enabled = false;
        }

        public void OnPropertyChanged(string name)
        {
            PropertyChangedEventHandler handler = PropertyChanged;
            if (handler != null) { handler(this, new PropertyChangedEventArgs(name)); }
        }
        private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {

        }
        void OnClosed(object sender,EventArgs e)
        {
            this.Replay.Stop();
        }
        void OnAddClick(object sender,RoutedEventArgs e)
        {
            FrameTvWindow wf = new FrameTvWindow();
            FrameTv ft = new FrameTv();
            // A new frame defaults to ten seconds of view time.
            ft.ViewTime = new TimeSpan(0, 0, 10);
            FrameTv cf = lstFrames.SelectedItem as FrameTv;
            var frames = TVEngine.Instance.Configuration.Frames;
            // With nothing selected, the last frame is the reference, so new frames follow the end
            // of the list; with an empty list, the times keep their defaults.
            if (cf == null && frames.Count > 0)
                cf = frames[frames.Count - 1];
            if (cf != null)
            {
                // Places the new frame right after the reference frame: a reference at 30 s with
                // 10 s of view time gives 40 s.
                ft.ProgressTime = cf.ProgressTime + cf.ViewTime;
                ft.RaceTime = cf.RaceTime + cf.ViewTime;
            }
            wf.Frame = ft;
            wf.ShowDialog();
            // The frame is added once the dialog closes, and the sort that follows keeps the list
            // in order.
            TVEngine.Instance.Configuration.Frames.Add(wf.Frame);
            TVEngine.Instance.Configuration.Frames.Sort(new OrdinaFrame());
        }
        void OnDeleteClick(object sender, RoutedEventArgs e)
        {
            FrameTv fr = lstFrames.SelectedItem as FrameTv;
            if (fr == null)
                return;
            TVEngine.Instance.Configuration.Frames.Remove(fr);
        }
        void OnStartClick(object sender,RoutedEventArgs e)
        {
            Timer.Enabled = true;
            this.Replay.Play(CurrentTime);
        }
        void OnStopClick(object sender, RoutedEventArgs e)
        {
            Timer.Enabled = false;
            CurrentTime = this.Replay.Stop();
        }

        void Load()
        {
        }
        void lstFrames_MouseDoubleClick(object sender,MouseButtonEventArgs e)
        {
            FrameTv fr = lstFrames.SelectedItem as FrameTv;
            if (fr == null)
                return;
            // The frame is edited in place, so sorting afterwards restores the order if its times
            // changed.
            new FrameTvWindow() { Frame = fr }.ShowDialog();
            TVEngine.Instance.Configuration.Frames.Sort(new OrdinaFrame());
        }
        void OnTimerElapsed(object sender,System.Timers.ElapsedEventArgs e)
        {
            // While playing, for example, a Replay started 12 s ago gives a CurrentTime of
            // 00:00:12.
            CurrentTime = DateTime.UtcNow - Replay.StartTime;
        }
        #region TimeLine
        void DrawTimeLine()
        {

        }
        #endregion
    }

}
