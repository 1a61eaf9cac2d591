// Stand-in for C1.Win.C1Chart.C1Chart (commercial chart control), not the original library:
// draws each series as lines over a shared time axis, with the series labels as a legend.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1Chart
{
    public class C1Chart : Control, ISupportInitialize
    {
        private static readonly Color[] Colors = { Color.Blue, Color.Red, Color.Green, Color.Orange };

        public C1Chart()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            ChartGroups = new ChartGroups(Invalidate);
        }

        /// <summary>
        /// This stub only stores the value and never reads it, so settings kept in it are not
        /// applied. C1Chart loads its chart layout and appearance from this string.
        /// </summary>
        public string PropBag { get; set; }

        /// <summary>
        /// This stub only stores the value and draws or binds nothing from it. C1Chart can fill its
        /// series from a bound data source.
        /// </summary>
        public object DataSource { get; set; }

        public ChartGroups ChartGroups { get; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            List<ChartDataSeries> series = ChartGroups.Group0.ChartData.SeriesList.Series;
            int legendTop = Height - Font.Height - 4;
            Rectangle plot = new Rectangle(50, 8, Width - 60, legendTop - Font.Height - 16);
            g.DrawRectangle(Pens.Black, plot);
            double[] xs = series.SelectMany(s => s.X.Values).DefaultIfEmpty().ToArray();
            double[] ys = series.SelectMany(s => s.Y.Values).DefaultIfEmpty().ToArray();
            double x0 = xs.Min(), x1 = Math.Max(xs.Max(), x0 + 1e-6), y0 = ys.Min(), y1 = Math.Max(ys.Max(), y0 + 1);
            g.DrawString(y1.ToString(), Font, Brushes.Black, 2, plot.Top);
            g.DrawString(y0.ToString(), Font, Brushes.Black, 2, plot.Bottom - Font.Height);
            g.DrawString(DateTime.FromOADate(x0).ToString("HH:mm"), Font, Brushes.Black, plot.Left, plot.Bottom + 2);
            string last = DateTime.FromOADate(x1).ToString("HH:mm");
            g.DrawString(last, Font, Brushes.Black, plot.Right - g.MeasureString(last, Font).Width, plot.Bottom + 2);
            for (int i = 0, x = plot.Left; i < series.Count; i++)
            {
                ChartDataSeries s = series[i];
                int n = Math.Min(s.X.Values.Length, s.Y.Values.Length);
                using (Pen pen = new Pen(Colors[i % Colors.Length], 2))
                {
                    if (n > 1 && plot.Width > 0 && plot.Height > 0)
                        g.DrawLines(pen, Enumerable.Range(0, n).Select(k => new PointF(
                            plot.Left + (float)((s.X.Values[k] - x0) / (x1 - x0) * plot.Width),
                            plot.Bottom - (float)((s.Y.Values[k] - y0) / (y1 - y0) * plot.Height))).ToArray());
                    g.DrawLine(pen, x, legendTop + Font.Height / 2, x + 20, legendTop + Font.Height / 2);
                }
                g.DrawString(s.Label, Font, Brushes.Black, x + 24, legendTop);
                x += 30 + (int)g.MeasureString(s.Label, Font).Width;
            }
        }
    }

    public class ChartGroups
    {
        internal ChartGroups(Action changed)
        {
            Group0 = new ChartGroup { ChartData = new ChartData { SeriesList = new ChartDataSeriesCollection(changed) } };
        }

        public ChartGroup Group0 { get; }
    }

    public class ChartGroup
    {
        public ChartData ChartData { get; internal set; }
    }

    public class ChartData
    {
        public ChartDataSeriesCollection SeriesList { get; internal set; }
    }

    /// <summary>Series are made when first asked for.</summary>
    public class ChartDataSeriesCollection
    {
        internal readonly List<ChartDataSeries> Series = new List<ChartDataSeries>();
        private readonly Action changed;

        internal ChartDataSeriesCollection(Action changed)
        {
            this.changed = changed;
        }

        public ChartDataSeries this[int index]
        {
            get
            {
                while (Series.Count <= index)
                    Series.Add(new ChartDataSeries(changed));
                return Series[index];
            }
        }
    }

    public class ChartDataSeries
    {
        private readonly Action changed;
        private string label = "";

        internal ChartDataSeries(Action changed)
        {
            this.changed = changed;
            X = new ChartDataArray(changed);
            Y = new ChartDataArray(changed);
        }

        public string Label
        {
            get { return label; }
            set { label = value; changed(); }
        }

        public ChartDataArray X { get; }

        public ChartDataArray Y { get; }
    }

    public class ChartDataArray
    {
        private readonly Action changed;
        internal double[] Values = new double[0];

        internal ChartDataArray(Action changed)
        {
            this.changed = changed;
        }

        /// <summary>Takes dates (as OLE automation dates) or numbers.</summary>
        public void CopyDataIn(Array data)
        {
            Values = data.Cast<object>().Select(v => v is DateTime ? ((DateTime)v).ToOADate() : Convert.ToDouble(v)).ToArray();
            changed();
        }
    }
}
