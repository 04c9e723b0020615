using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Media;
using System.Windows.Media.Animation;
using System.Windows.Threading;

namespace Obterex.TV.Controls
{
    /// <summary>
    /// The In/Out effects of the graphics, as the configured EffettoTransizione sets them: Opacity
    /// fades, Flip turns the element on its horizontal axis, None shows or hides at once. LogoInOut
    /// fades in, holds five seconds and fades out.
    /// </summary>
    static class Effects
    {
        public static void Exec(FrameworkElement target, TVEffect effect)
        {
            if (effect == TVEffect.LogoInOut)
            {
                var logo = new DoubleAnimationUsingKeyFrames();
                logo.KeyFrames.Add(new LinearDoubleKeyFrame(0, KeyTime.FromTimeSpan(TimeSpan.Zero)));
                logo.KeyFrames.Add(new LinearDoubleKeyFrame(1, KeyTime.FromTimeSpan(TimeSpan.FromSeconds(0.5))));
                logo.KeyFrames.Add(new LinearDoubleKeyFrame(1, KeyTime.FromTimeSpan(TimeSpan.FromSeconds(5.5))));
                logo.KeyFrames.Add(new LinearDoubleKeyFrame(0, KeyTime.FromTimeSpan(TimeSpan.FromSeconds(6))));
                target.BeginAnimation(UIElement.OpacityProperty, logo);
                return;
            }
            bool show = effect == TVEffect.In || effect == TVEffect.InFast;
            var time = TimeSpan.FromMilliseconds(effect == TVEffect.InFast || effect == TVEffect.OutFast ? 150 : 500);
            var anim = new DoubleAnimation(show ? 0 : 1, show ? 1 : 0, time);
            switch (TVEngine.Instance.Configuration.EffettoTransizione)
            {
                case TransitionMode.Opacity:
                    target.BeginAnimation(UIElement.OpacityProperty, anim);
                    break;
                case TransitionMode.Flip:
                    var flip = new ScaleTransform();
                    target.RenderTransformOrigin = new Point(0.5, 0.5);
                    target.RenderTransform = flip;
                    flip.BeginAnimation(ScaleTransform.ScaleYProperty, anim);
                    break;
                default:
                    target.BeginAnimation(UIElement.OpacityProperty, null);
                    target.Opacity = show ? 1 : 0;
                    break;
            }
        }
    }

    /// <summary>One athlete's row: position, name and club, class, running or final time; relay rows add team, leg and leg time.</summary>
    public partial class ControlName : UserControl, IEffects
    {
        public ControlName() { InitializeComponent(); }
        public void ExecEffect(TVEffect effect) { Effects.Exec(GridMain, effect); }
    }

    /// <summary>The short row: position, surname and initial, class, time.</summary>
    public partial class ControlNameShort : UserControl, IEffects
    {
        public ControlNameShort() { InitializeComponent(); }
        public void ExecEffect(TVEffect effect) { Effects.Exec(GridMain, effect); }
    }

    /// <summary>A name caption: the athlete's or guest's full name and its description (club).</summary>
    public partial class FullName : UserControl, IEffects
    {
        public FullName() { InitializeComponent(); }
        public void ExecEffect(TVEffect effect) { Effects.Exec(GridMain, effect); }
    }

    /// <summary>The heading of a table: race title, table title and class.</summary>
    public partial class Title : UserControl, IEffects
    {
        public Title() { InitializeComponent(); }
        public void ExecEffect(TVEffect effect) { Effects.Exec(GridMain, effect); }
    }

    /// <summary>The timing logo; its effects act on GridMain.</summary>
    public partial class Timing : UserControl, IEffects
    {
        public Timing() { InitializeComponent(); }
        public void ExecEffect(TVEffect effect) { Effects.Exec(GridMain, effect); }
    }

    /// <summary>The demo mark laid over every graphic while the licence is missing.</summary>
    public partial class Demo : UserControl
    {
        public Demo() { InitializeComponent(); }
    }

    /// <summary>
    /// The on-screen clock: the race time when MostraTempoGara is set, else the time of day,
    /// refreshed ten times a second while it is shown.
    /// </summary>
    public partial class Clock : UserControl
    {
        readonly DispatcherTimer Timer = new DispatcherTimer { Interval = TimeSpan.FromMilliseconds(100) };

        public Clock()
        {
            InitializeComponent();
            Timer.Tick += (s, e) => txtTime.Text = TVEngine.Instance.Configuration.MostraTempoGara
                ? Utils.Instance.TsToString(TVEngine.Instance.TimeProgress)
                : DateTime.Now.ToString("HH:mm:ss");
            Loaded += (s, e) => Timer.Start();
            Unloaded += (s, e) => Timer.Stop();
        }
    }

    /// <summary>
    /// A slider over a time span (seconds), zero to three hours unless SetMinMax sets the range.
    /// TimeValue follows the thumb and binds two-way; a bound time outside the range moves the thumb
    /// to the end without being written back.
    /// </summary>
    public class TimeSlider : Slider
    {
        public static readonly DependencyProperty TimeValueProperty = DependencyProperty.Register(
            "TimeValue", typeof(TimeSpan), typeof(TimeSlider),
            new FrameworkPropertyMetadata(TimeSpan.Zero, FrameworkPropertyMetadataOptions.BindsTwoWayByDefault, OnTimeValueChanged));

        bool Syncing;

        public TimeSlider()
        {
            Maximum = TimeSpan.FromHours(3).TotalSeconds;
            AutoToolTipPlacement = AutoToolTipPlacement.TopLeft;
        }

        public TimeSpan TimeValue
        {
            get => (TimeSpan)GetValue(TimeValueProperty);
            set => SetValue(TimeValueProperty, value);
        }

        public void SetMinMax(TimeSpan min, TimeSpan max)
        {
            Minimum = min.TotalSeconds;
            Maximum = max.TotalSeconds;
        }

        static void OnTimeValueChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
        {
            var s = (TimeSlider)d;
            s.Syncing = true;
            s.Value = ((TimeSpan)e.NewValue).TotalSeconds;
            s.Syncing = false;
        }

        protected override void OnValueChanged(double oldValue, double newValue)
        {
            base.OnValueChanged(oldValue, newValue);
            if (!Syncing)
                TimeValue = TimeSpan.FromSeconds(newValue);
        }
    }
}
