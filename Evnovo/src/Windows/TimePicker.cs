namespace Evnovo.Windows
{
    using System;
    using System.Globalization;
    using System.Windows.Forms;

    /// <summary>
    /// Edits a time as hours, minutes, seconds and tenths of a second, shown as hh:mm:ss.t.
    /// </summary>
    public class TimePicker : UserControl
    {
        private readonly TextBox box = new TextBox { Dock = DockStyle.Fill };

        public TimePicker()
        {
            this.Controls.Add(this.box);
            this.box.Leave += (sender, e) => this.Value = this.Value;
            this.Value = TimeSpan.Zero;
        }

        public int Hours { get => this.Part(0); set => this.SetPart(0, value); }

        public int Minutes { get => this.Part(1); set => this.SetPart(1, value); }

        public int Seconds { get => this.Part(2); set => this.SetPart(2, value); }

        public int Tenths { get => this.Part(3); set => this.SetPart(3, value); }

        /// <summary>
        /// Gets or sets the time; minutes or seconds over 59 carry into the next unit, and
        /// hundredths and thousandths of a set value are dropped.
        /// </summary>
        public TimeSpan Value
        {
            get => new TimeSpan(0, this.Hours, this.Minutes, this.Seconds, this.Tenths * 100);
            set => this.Show(value.Days * 24 + value.Hours, value.Minutes, value.Seconds, value.Milliseconds / 100);
        }

        private int[] Parts()
        {
            // Missing or unreadable places read as 0, so "10:3" is 10 hours 30 minutes.
            string[] p = this.box.Text.Trim().Split(':', '.');
            int[] r = new int[4];
            for (int i = 0; i < 4 && i < p.Length; i++)
            {
                int.TryParse(p[i].PadRight(i == 3 ? 1 : 2, '0'), out r[i]);
            }

            return r;
        }

        private int Part(int i) => this.Parts()[i];

        private void SetPart(int i, int value)
        {
            int[] p = this.Parts();
            p[i] = value;
            this.Show(p[0], p[1], p[2], p[3]);
        }

        private void Show(int h, int m, int s, int t)
        {
            this.box.Text = string.Format(CultureInfo.InvariantCulture, "{0:D2}:{1:D2}:{2:D2}.{3:D1}", h, m, s, t);
        }
    }
}
