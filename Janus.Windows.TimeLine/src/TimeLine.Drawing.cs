/*
 * Paints the timeline's timescale tiers, its bottom tier, the item-area background and the
 * working-hour shading, and holds appearance properties that repaint or re-lay-out the control
 * when their values change. DrawTier fills a tier's background from theme colors or its format
 * style, lays the selection over it using GetSelectionBounds, then calls DrawTierLabels and draws
 * the tier's bottom border. DrawBottomTier follows the same order, then calls DrawBottomTierLabels
 * for labels and ticks. DrawBackground fills the item area, draws images through
 * DrawBackgroundImage, and shades working hours for intervals finer than a week. The theme colors
 * in acp are created only inside DrawTier, and the themed bottom-tier branches read them.
 * OnEditClick either opens an item editor clipped to the item area or toggles a group's expansion.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Janus.Windows.TimeLine.Design;
using Janus.Windows.TimeLine.Internal;

namespace Janus.Windows.TimeLine
{
	/// <summary>
	/// A TimeLine control is a Windows control that help schedules the events that users enter into specific time ranges.
	/// </summary>
    public partial class TimeLine : ScrollableBase
    {
        #region Обработчики событий

        /// <summary>
        /// Each key is a separate static readonly object, so one instance per key is shared by
        /// every control, and only reference identity tells the keys apart.
        /// </summary>
        private static readonly object TheEventEditingItem = new object();
        private static readonly object TheEventItemEdited = new object();
        private static readonly object TheEventGroupDoubleClick = new object();
        private static readonly object TheEventGroupMouseClick = new object();
        private static readonly object TheEventGroupMouseDoubleClick = new object();
        private static readonly object TheEventGroupMouseDown = new object();
        private static readonly object TheEventGroupMouseMove = new object();
        private static readonly object TheEventGroupMouseUp = new object();
        private static readonly object TheEvent09 = new object();
        private static readonly object TheEvent10 = new object();
        private static readonly object TheEvent11 = new object();
        private static readonly object TheEvent12 = new object();
        private static readonly object TheEvent13 = new object();
        private static readonly object TheEvent14 = new object();
        private static readonly object TheEvent15 = new object();
        private static readonly object TheEvent16 = new object();
        private static readonly object TheEvent17 = new object();
        private static readonly object TheEvent18 = new object();
        private static readonly object TheEvent19 = new object();
        private static readonly object TheEvent20 = new object();
        private static readonly object TheEvent21 = new object();
        private static readonly object TheEvent22 = new object();
        private static readonly object TheEvent23 = new object();
        private static readonly object TheEvent24 = new object();
        private static readonly object TheEvent25 = new object();
        private static readonly object TheEvent26 = new object();
        private static readonly object TheEvent27 = new object();
        private static readonly object TheEvent28 = new object();

        #endregion

        #region Поля Итоги
        /// <summary>
        /// Indicates whether lines lines between intervals and rows are drawn.
        /// </summary>
        /// <remarks>By default, grid lines are not drawn.</remarks>
        [DefaultValue(Windows.TimeLine.GridLines.None)]
        [Category("Appearance")]
        [Description("Indicates whether lines lines between intervals and rows are drawn.")]
        public GridLines GridLines
        {
            get
            {
                return afa;
            }
            set
            {
                // Invalidate runs only when the value actually changes, so assigning the current
                // value causes no repaint.
                if (afa != value)
                {
                    afa = value;
                    Invalidate();
                }
            }
        }

        /// <summary>
        /// Determines how grid lines are drawn.
        /// </summary>
        [Category("Appearance")]
        [Description("Determines how grid lines are drawn.")]
        [DefaultValue(GridLineStyle.SmallDots)]
        public GridLineStyle GridLineStyle
        {
            get
            {
                return afb;
            }
            set
            {
                // Rejects undefined values, such as an integer cast to the enum, before anything
                // is stored or repainted.
                if (!Enum.IsDefined(typeof(GridLineStyle), value))
                {
                    throw new InvalidEnumArgumentException();
                }
                if (afb != value)
                {
                    afb = value;
                    Invalidate();
                }
            }
        }

        /// <summary>
        /// The color used to draw grid lines.
        /// </summary>
        /// <remarks>The initial color is the same as SystemColors.ControlDark.</remarks>
        [Category("Appearance")]
        [Description("The color used to draw grid lines.")]
        public Color GridLineColor
        {
            get
            {
                return afc;
            }
            set
            {
                // Only fully opaque colors are accepted: any alpha below 255 throws
                // ArgumentException, even when the value equals the current color.
                if (value.A != 255)
                {
                    throw new ArgumentException();
                }
                // The color is compared with Equals, so a named color and an ARGB color with the
                // same channels may still count as different and trigger a repaint.
                if (!afc.Equals(value))
                {
                    afc = value;
                    Invalidate();
                }
            }
        }

        /// <summary>
        /// Resets only the <see cref="GridLineColor"/> property to its default value.
        /// </summary>
        public void ResetGridLineColor()
        {
            // Assigning through the property runs the opacity check and repaints only if the color
            // was different.
            GridLineColor = SystemColors.ControlDark;
        }

        /// <summary>
        /// This member supports the Janus infrastructure and is not 
        /// intended to be used directly from your code.
        /// </summary>
        public bool ShouldSerializeGridLineColor()
        {
            // The designer serializes the color only when it differs from
            // SystemColors.ControlDark, which is the value ResetGridLineColor restores.
            return !afc.Equals(SystemColors.ControlDark);
        }

        /// <summary>
        /// The text used before the year in the upper header when the <see cref="Timescale.Interval"/> property 
        /// is set to <see cref="TimeLineInterval.Year"/>.
        /// </summary>
        /// <remarks>The initial value is "Year".</remarks>
        /// <example>
        /// <code>
        /// this.timeLine1.YearText = "Year";
        /// this.timeLine1.TopTier.Interval = TimeLineInterval.Year;
        /// this.timeLine1.TopTier.Count = 2;
        /// </code>
        /// <code>
        /// timeline1.YearText = "Year"
        /// timeline1.TopTier.Interval = TimeLineInterval.Year
        /// timeline1.TopTier.Count = 2
        /// </code>
        /// </example>
        [DefaultValue("Year")]
        [Category("Timescale")]
        [Localizable(true)]
        [Description("The text used before the year in the upper header when the Interval property is set to Year.")]
        public string YearText
        {
            get
            {
                return afd;
            }
            set
            {
                // Strings are compared by value. Null is accepted and stored as it is.
                if (afd != value)
                {
                    afd = value;
                    Invalidate();
                }
            }
        }

        /// <summary>
        /// Specifies the size (in percentage) of the time slot in the TimeScale.
        /// </summary>
        /// <remarks>The initial value is 100%.</remarks>
        [DefaultValue(100)]
        [Category("Timescale")]
        [Description("Specifies the size (in percentage) of the time slot in the TimeScale. Valid values: 25-1000 (%)")]
        public int IntervalSize
        {
            get
            {
                return afe;
            }
            set
            {
                // The range check runs only when the value differs, so assigning the current value
                // never throws, even outside 25 to 1000.
                if (afe != value)
                {
                    // Both bounds are inclusive: 25 and 1000 are accepted, while 24 and 1001
                    // throw.
                    if (value < 25 || value > 1000)
                    {
                        throw new ArgumentOutOfRangeException("IntervalSize");
                    }
                    afe = value;
                    // A size change goes through GraphicsRecreate, Calculate and DoLayout in that
                    // order, not through a plain Invalidate.
                    GraphicsRecreate(null);
                    Calculate();
                    DoLayout();
                }
            }
        }

        /// <summary>
        /// Indicates how to draw a watermark image in the background.
        /// </summary>
        [Category("Appearance")]
        [Description("Indicates how to draw a watermark image in the background.")]
        [TypeConverter(typeof(ExpandableObjectConverter))]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public TimeLineWatermarkImage WatermarkImage
        {
            get
            {
                // The watermark object is created on first read and kept, so this getter never
                // returns null.
                if (aff == null)
                {
                    aff = new TimeLineWatermarkImage(this);
                }
                return aff;
            }
        }

        /// <summary>
        /// This member supports the Janus infrastructure and is not intended 
        /// to be used directly from your code.
        /// </summary>
        public bool ShouldSerializeWatermarkImage()
        {
            // Checks the field rather than the property, so asking whether to serialize never
            // creates a watermark object.
            if (aff == null)
            {
                return false;
            }
            return aff.ShouldSerialize();
        }

        /// <summary>
        /// Resets only the <see cref="WatermarkImage"/> property to its default value.
        /// </summary>
        public void ResetWatermarkImage()
        {
            // Goes through the property getter, so resetting creates the watermark object first if
            // none exists yet.
            WatermarkImage.Reset();
        }

        #endregion

        #region Отрисовка

        /// <summary>
        /// Draws the labels of a timescale tier.
        /// </summary>
        internal void DrawTierLabels(Graphics g, Timescale tier, DateTime startDate, Rectangle bounds, StringFormat format, TimeLineFormatStyle style, bool drawArrows, float intervalWidth)
        {
            RectangleF textBounds;
            float left = bounds.Left;
            float right = 0f;
            // previous keeps startDate while current moves to the tier boundary, so the first
            // slot's span is measured from startDate. A partly scrolled-off first interval is
            // therefore drawn narrower.
            DateTime previous = startDate;
            DateTime current = GetIntervalStart(startDate, tier.Interval, tier.Count);
            Rectangle arrowBounds = Rectangle.Empty;
            DateTime next = current;
            string dateFormat = GetTierFormat(tier);
            Brush textBrush = style.CreateForeBrush(ForeColor);
            // intervalSeconds is the divisor that turns a span in seconds into a fraction of
            // intervalWidth, for both slotWidth and right.
            int intervalSeconds = GetIntervalSeconds(startDate, false);
            float slotWidth = 0f;
            do
            {
                // slotWidth is a nominal width used only to decide whether the label fits. Month
                // assumes 30 days (2592000 s) and Year assumes 365 days (31536000 s). Example: an
                // Hour tier with Count 1, intervalSeconds 1800 and intervalWidth 40 gives 3600 /
                // 1800 * 40 = 80 pixels.
                switch (tier.Interval)
                {
                    case TimeLineInterval.Second:
                        next = current.AddSeconds(1 * tier.Count);
                        slotWidth = (float)tier.Count / (float)intervalSeconds * intervalWidth;
                        break;
                    case TimeLineInterval.Minute:
                        next = current.AddMinutes(1 * tier.Count);
                        slotWidth = (float)(60 * tier.Count) / (float)intervalSeconds * intervalWidth;
                        break;
                    case TimeLineInterval.Hour:
                        next = current.AddHours(1 * tier.Count);
                        slotWidth = (float)(3600 * tier.Count) / (float)intervalSeconds * intervalWidth;
                        break;
                    case TimeLineInterval.Day:
                        next = current.AddDays(1 * tier.Count);
                        slotWidth = (float)(86400 * tier.Count) / (float)intervalSeconds * intervalWidth;
                        break;
                    case TimeLineInterval.Week:
                        next = current.AddDays(7 * tier.Count);
                        slotWidth = (float)(604800 * tier.Count) / (float)intervalSeconds * intervalWidth;
                        break;
                    case TimeLineInterval.Month:
                        next = current.AddMonths(1 * tier.Count);
                        slotWidth = (float)(2592000 * tier.Count) / (float)intervalSeconds * intervalWidth;
                        break;
                    case TimeLineInterval.Year:
                        next = current.AddYears(1 * tier.Count);
                        slotWidth = (float)(31536000 * tier.Count) / (float)intervalSeconds * intervalWidth;
                        break;
                }
                // right uses the real calendar span from previous to next, so a 31-day month is
                // drawn slightly wider than its 30-day slotWidth estimate.
                float seconds = (float)next.Subtract(previous).TotalSeconds;
                right = left + seconds / intervalSeconds * intervalWidth;
                string text;
                // If the format string cannot be applied to the date, the format string itself is
                // drawn as the label.
                try
                {
                    text = current.ToString(dateFormat, Application.CurrentCulture);
                }
                catch
                {
                    text = dateFormat;
                }
                // A layout width of 0 lets MeasureString measure without a width limit. The extra
                // pixel pads the measured text.
                float textWidth = g.MeasureString(text, tier.Font, 0, format).Width + 1f;
                // When the text is wider than the nominal slot, it gets the whole slot rectangle
                // and no arrow. Otherwise the box is sized to the text, and an arrow box is placed
                // just after it.
                if (textWidth > slotWidth)
                {
                    textBounds = new RectangleF(left, bounds.Top, right - left, bounds.Height);
                    arrowBounds = Rectangle.Empty;
                }
                else
                {
                    // When the condition holds, left moves back so the text ends aco pixels before
                    // the slot's right edge.
                    if (textWidth >= right - aco)
                    {
                        left = right - textWidth - aco;
                    }
                    textBounds = new RectangleF(left, bounds.Top, textWidth, bounds.Height);
                    // The arrow is square, half the tier height plus 2. Example: height 20 gives
                    // 12, with its top at bounds.Bottom - 6 - 4.
                    int arrowSize = bounds.Height / 2 + 2;
                    arrowBounds = new Rectangle((int)textBounds.Right, bounds.Bottom - arrowSize / 2 - 4, arrowSize, arrowSize);
                }
                if (textBrush != null)
                {
                    g.DrawString(text, tier.Font, textBrush, textBounds, format);
                }
                // The next slot starts where this one ended, so labels tile without gaps even
                // though their widths differ.
                left = right;
                previous = next;
                current = next;
                // Arrows are drawn only when the caller asks for them and yl is set. After an
                // oversized label, arrowBounds is Rectangle.Empty.
                if (drawArrows && yl)
                {
                    GlyphPainter.DrawArrow(g, arrowBounds, style.GetForeColor(ForeColor));
                }
            } while ((int)left < bounds.Right);
        }

        /// <summary>
        /// Computes the bounds of the selected range inside the given area.
        /// </summary>
        private RectangleF GetSelectionBounds(Rectangle bounds)
        {
            // bounds supplies only Y and Height. The left edge comes from the selection start's
            // offset, shifted by acc, scaled by yh and placed in client coordinates.
            double x = (GetIntervalOffset(abt, ado.Start) - acc) * yh + ClientRectangle.Left;
            double width = 0d;
            // For Year intervals, whole years count yh each, plus a fraction of a year when the
            // day of year differs. Example: day 1 to day 183 of the same year adds 183 / 365 * yh
            // in a 365-day year.
            if (BottomTier.Interval == TimeLineInterval.Year)
            {
                width = (SelectedRange.End.Year - SelectedRange.Start.Year) * yh;
                if (SelectedRange.End.DayOfYear != SelectedRange.Start.DayOfYear)
                {
                    width += (double)(SelectedRange.End.DayOfYear - (SelectedRange.Start.DayOfYear - 1)) / (double)DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInYear(SelectedRange.End.Year) * yh;
                }
            }
            else if (BottomTier.Interval == TimeLineInterval.Month)
            {
                // For Month intervals, the year difference times 12 plus the month difference
                // gives whole months. Example: March 1 to March 16 adds (16 - 0) / 31 * yh, about
                // 0.52 * yh.
                width = (SelectedRange.End.Year - SelectedRange.Start.Year) * 12 * yh;
                width += (double)(SelectedRange.End.Month - SelectedRange.Start.Month) * (double)yh;
                if (SelectedRange.End.Day != SelectedRange.Start.Day)
                {
                    width += (double)(SelectedRange.End.Day - (SelectedRange.Start.Day - 1)) / (double)DateTime.DaysInMonth(SelectedRange.End.Year, SelectedRange.End.Month) * yh;
                }
            }
            else
            {
                // Finer intervals scale linearly with time. Example: 7200 selected seconds with
                // acl 3600 give a width of 2 * yh.
                width = GetSelectedSeconds() / acl * yh;
            }
            return new RectangleF((float)x, bounds.Y, (float)width, bounds.Height);
        }

        /// <summary>
        /// Draws the background, the selection, the labels and the bottom line of a timescale tier.
        /// </summary>
        internal void DrawTier(Graphics g, Timescale tier, DateTime startDate, Rectangle bounds, Rectangle clipBounds, ThemedArea area, bool drawArrows)
        {
            // Labels stay on one centered line. MeasureTrailingSpaces makes MeasureString in
            // DrawTierLabels count trailing blanks in the label width.
            StringFormat format = new StringFormat();
            format.FormatFlags |= StringFormatFlags.NoWrap;
            format.LineAlignment = StringAlignment.Center;
            format.Alignment = StringAlignment.Near;
            format.FormatFlags |= StringFormatFlags.FitBlackBox;
            format.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces;
            bool themed = IsThemed(area);
            // The style starts from the control's default font and colors plus aeg, then is merged
            // with the tier's own FormatStyle.
            TimeLineFormatStyle style = new TimeLineFormatStyle(aeg, GetDefaultFont(), GetDefaultForeColor(), GetDefaultBackColor());
            style = style.Merge(tier.FormatStyle);
            Brush brush = null;
            if (themed)
            {
                // Only the themed path leaves early when the tier lies outside the clip. The
                // non-themed path always paints.
                Rectangle visible = Rectangle.Intersect(clipBounds, bounds);
                if (visible.Width == 0 || visible.Height == 0)
                {
                    return;
                }
                // The theme colors are built once and cached in acp. The bottom-tier methods read
                // acp in their themed branches without creating it.
                if (acp == null)
                {
                    // Both bitmaps are loaded from resources embedded next to the TimeLine type.
                    Bitmap firstImage = new Bitmap(typeof(TimeLine), global::b.a("\u0016?<.\u0002\nt87*"));
                    Bitmap secondImage = new Bitmap(typeof(TimeLine), global::b.a(""));
                    if (firstImage != null)
                    {
                        // Magenta pixels become transparent before the images are handed to
                        // ThemeColors.
                        firstImage.MakeTransparent(Color.Magenta);
                    }
                    if (secondImage != null)
                    {
                        secondImage.MakeTransparent(Color.Magenta);
                    }
                    acp = new ThemeColors(firstImage, secondImage, SystemColors.ControlText);
                }
                // Office2003 uses the cached gradient pair. Other visual styles blend the light,
                // base and dark colors. An angle of 90 degrees runs the gradient from top to
                // bottom.
                if (GetVisualStyle(area) == Janus.Windows.TimeLine.VisualStyle.Office2003)
                {
                    brush = new LinearGradientBrush(bounds, acp.GradientBegin, acp.GradientEnd, 90f);
                }
                else
                {
                    brush = new LinearGradientBrush(bounds, Conversions.Blend(acp.Light, acp.Base, 0.75f), Conversions.Blend(acp.Base, acp.Dark, 0.95f), 90f);
                }
                // Only the visible part is filled, and the brush is disposed at once so the
                // selection code below can reuse the variable.
                g.FillRectangle(brush, visible);
                brush.Dispose();
                brush = null;
            }
            else
            {
                brush = style.CreateBackgroundBrush(bounds);
                if (brush != null)
                {
                    g.FillRectangle(brush, bounds);
                }
                if (style.BackgroundImage != null)
                {
                    DrawBackgroundImage(g, bounds, style.BackgroundImage, style.BackgroundImageDrawMode, clipBounds);
                }
            }
            // A selection start of DateTime.MinValue means nothing is selected. The tier can also
            // hide the selection through IsSelectionVisible.
            if (ado.Start != DateTime.MinValue && tier.IsSelectionVisible())
            {
                TimeLineFormatStyle selectionStyle = null;
                // With focus, or when adw is Highlight, the selection uses the adv style. Without
                // focus it uses adx when adw is HighlightInactive, and for any other value nothing
                // is drawn.
                if (!ContainsFocus && adw != Janus.Windows.TimeLine.HideSelection.Highlight)
                {
                    if (adw == Janus.Windows.TimeLine.HideSelection.HighlightInactive)
                    {
                        selectionStyle = style.Merge(adx);
                    }
                }
                else
                {
                    selectionStyle = style.Merge(adv);
                }
                RectangleF selectionBounds = GetSelectionBounds(bounds);
                if (selectionStyle != null)
                {
                    // Rectangle.Ceiling rounds the float bounds outward, so the brush covers every
                    // pixel of the fill.
                    brush = selectionStyle.CreateBackgroundBrush(Rectangle.Ceiling(selectionBounds));
                    if (brush != null)
                    {
                        g.FillRectangle(brush, selectionBounds);
                    }
                    if (selectionStyle.BackgroundImage != null)
                    {
                        DrawBackgroundImage(g, Rectangle.Ceiling(selectionBounds), selectionStyle.BackgroundImage, selectionStyle.BackgroundImageDrawMode, clipBounds);
                    }
                    // Brushes created by the merged selection style are released once it has been
                    // painted.
                    selectionStyle.ReleaseBrushes();
                }
            }
            // Labels are drawn after the background and the selection so the text stays on top. yh
            // is passed as the width of one interval.
            DrawTierLabels(g, tier, startDate, bounds, format, style, drawArrows, (float)yh);
            Pen pen = null;
            if (themed)
            {
                VisualStyle visualStyle = GetVisualStyle(area);
                pen = acp.CreateBorderPen(visualStyle);
            }
            else
            {
                pen = new Pen(SystemColors.ControlDark);
            }
            // The border is drawn along the bottom of tier.GetBounds(), not of the bounds
            // parameter.
            g.DrawLine(pen, tier.GetBounds().Left, tier.GetBounds().Bottom, tier.GetBounds().Right - 1, tier.GetBounds().Bottom);
            pen.Dispose();
            pen = null;
            format.Dispose();
            format = null;
            style.ReleaseBrushes();
        }

        /// <summary>
        /// Draws the bottom timescale tier.
        /// </summary>
        internal void DrawBottomTier(Graphics g, DateTime startDate, Rectangle bounds, float left, int intervalWidth, Rectangle clipBounds, bool drawSelection)
        {
            // An empty bottom tier is skipped before any style or brush is created.
            if (bounds.Height == 0 || bounds.Width == 0)
            {
                return;
            }
            Brush brush = null;
            bool themed = IsThemed(ThemedArea.LowerTierScale);
            TimeLineFormatStyle style = new TimeLineFormatStyle(aef, GetDefaultFont(), GetDefaultForeColor(), GetDefaultBackColor());
            style = style.Merge(BottomTier.FormatStyle);
            TimeLineFormatStyle selectionStyle = null;
            VisualStyle visualStyle = GetVisualStyle(ThemedArea.LowerTierScale);
            if (themed)
            {
                // Office2003 fills the tier with a flat window color. Other themes use a vertical
                // gradient from a slight tint of acp.Base (blend factor 0.1) down to the window
                // color.
                if (visualStyle == Janus.Windows.TimeLine.VisualStyle.Office2003)
                {
                    brush = new SolidBrush(SystemColors.Window);
                }
                else
                {
                    brush = new LinearGradientBrush(bounds, Conversions.Blend(SystemColors.Window, acp.Base, 0.1f), SystemColors.Window, 90f);
                }
            }
            else
            {
                brush = style.CreateBackgroundBrush(bounds);
            }
            if (brush != null)
            {
                g.FillRectangle(brush, bounds);
            }
            // Unlike DrawTier, this method draws the style's background image whether or not the
            // tier is themed.
            if (style.BackgroundImage != null)
            {
                DrawBackgroundImage(g, bounds, style.BackgroundImage, style.BackgroundImageDrawMode, clipBounds);
            }
            // The selection is drawn only when the caller sets drawSelection and a start date
            // exists. The style is chosen by the same rules as in DrawTier.
            if (ado.Start != DateTime.MinValue)
            {
                if (drawSelection)
                {
                    if (!ContainsFocus && adw != Janus.Windows.TimeLine.HideSelection.Highlight)
                    {
                        if (adw == Janus.Windows.TimeLine.HideSelection.HighlightInactive)
                        {
                            selectionStyle = style.Merge(adx);
                        }
                    }
                    else
                    {
                        selectionStyle = style.Merge(adv);
                    }
                    RectangleF selectionBounds = GetSelectionBounds(bounds);
                    if (selectionStyle != null)
                    {
                        brush = selectionStyle.CreateBackgroundBrush(Rectangle.Ceiling(selectionBounds));
                        if (brush != null)
                        {
                            g.FillRectangle(brush, selectionBounds);
                        }
                        if (selectionStyle.BackgroundImage != null)
                        {
                            DrawBackgroundImage(g, Rectangle.Ceiling(selectionBounds), selectionStyle.BackgroundImage, selectionStyle.BackgroundImageDrawMode, clipBounds);
                        }
                        selectionStyle.ReleaseBrushes();
                    }
                }
            }
            // Labels and tick marks are drawn over the fills, followed by a light top edge on
            // themed tiers.
            DrawBottomTierLabels(g, startDate, bounds, left, intervalWidth, themed, style);
            if (themed)
            {
                g.DrawLine(SystemPens.ControlLightLight, bounds.Left, bounds.Top, bounds.Right - 1, bounds.Top);
            }
            style.ReleaseBrushes();
        }

        /// <summary>
        /// Gets the date format used by the labels of a timescale tier.
        /// </summary>
        private string GetTierFormat(Timescale tier)
        {
            // A non-empty CustomFormat always wins. CustomFormat must not be null, since its
            // Length is read.
            if (tier.CustomFormat.Length > 0)
            {
                return tier.CustomFormat;
            }
            // The default format depends on the interval. Second, Minute and Hour have one form
            // for acu set to TwentyFourHours and another for other values.
            switch (tier.Interval)
            {
                case TimeLineInterval.Second:
                    if (acu == Janus.Windows.TimeLine.TimeFormat.TwentyFourHours)
                    {
                        return global::b.a("\u0012\u0012`77`))");
                    }
                    return global::b.a("2`77`))z..");
                case TimeLineInterval.Minute:
                    if (acu == Janus.Windows.TimeLine.TimeFormat.TwentyFourHours)
                    {
                        return global::b.a("\u0012\u0012`77");
                    }
                    return global::b.a("2`77z..");
                case TimeLineInterval.Hour:
                    if (acu == Janus.Windows.TimeLine.TimeFormat.TwentyFourHours)
                    {
                        return global::b.a("\u007F\u0012");
                    }
                    return global::b.a("2z..");
                case TimeLineInterval.Week:
                    return global::b.a("\u001E");
                case TimeLineInterval.Year:
                    // YearText is prepended to the year format. A null YearText simply adds
                    // nothing, because string concatenation treats null as empty.
                    return YearText + global::b.a("z###");
                case TimeLineInterval.Month:
                    return global::b.a("");
                case TimeLineInterval.Day:
                    return global::b.a("");
                default:
                    return global::b.a("");
            }
        }

        /// <summary>
        /// Gets the date format used by the labels of the bottom tier.
        /// </summary>
        private string GetBottomTierFormat()
        {
            // Same rule as GetTierFormat: a non-empty custom format always wins, otherwise a
            // per-interval default is used.
            if (BottomTier.CustomFormat.Length > 0)
            {
                return BottomTier.CustomFormat;
            }
            switch (BottomTier.Interval)
            {
                case TimeLineInterval.Second:
                    return global::b.a("))");
                case TimeLineInterval.Minute:
                    return global::b.a("77");
                case TimeLineInterval.Hour:
                    // Only the Hour interval has a separate format for acu set to TwentyFourHours.
                    if (acu == Janus.Windows.TimeLine.TimeFormat.TwentyFourHours)
                    {
                        return global::b.a("\u007F\u0012");
                    }
                    return global::b.a("2z..");
                case TimeLineInterval.Week:
                    return global::b.a(">");
                case TimeLineInterval.Year:
                    return global::b.a("###");
                case TimeLineInterval.Month:
                    return global::b.a("");
                case TimeLineInterval.Day:
                    return global::b.a("\rz>>");
                default:
                    return global::b.a("");
            }
        }

        /// <summary>
        /// Draws the labels and tick marks of the bottom tier.
        /// </summary>
        internal void DrawBottomTierLabels(Graphics g, DateTime startDate, Rectangle bounds, float left, int intervalWidth, bool themed, TimeLineFormatStyle style)
        {
            Brush textBrush = style.CreateForeBrush(ForeColor);
            StringFormat format = new StringFormat();
            format.FormatFlags |= StringFormatFlags.NoWrap;
            format.LineAlignment = StringAlignment.Far;
            format.Alignment = StringAlignment.Near;
            DateTimeFormatInfo formatInfo = DateTimeFormatInfo.CurrentInfo;
            // Each label box is one interval wide and starts 2 pixels below the top. It is 10
            // pixels shorter than the tier, which leaves room for the tick marks.
            RectangleF textBounds = new RectangleF(left, bounds.Top + 2f, (float)intervalWidth, bounds.Height - 10f);
            int x = (int)left;
            Font font = BottomTier.Font;
            Pen pen = null;
            VisualStyle visualStyle = GetVisualStyle(ThemedArea.LowerTierScale);
            if (themed)
            {
                pen = acp.CreateBorderPen(visualStyle);
            }
            else
            {
                pen = new Pen(style.ForeColor);
            }
            // Ticks run from tickTop + 2 to tickTop + 8. Example: top 0 and height 30 give a text
            // bottom of 22, so each tick runs from y = 23 to y = 29.
            float tickTop = textBounds.Bottom - 1f;
            string text = string.Empty;
            string dateFormat = GetBottomTierFormat();
            // Labels start at the interval boundary returned by GetIntervalStart, using the bottom
            // tier's interval and count.
            DateTime current = GetIntervalStart(startDate, BottomTier.Interval, BottomTier.Count);
            while ((double)x < (double)bounds.Right)
            {
                // A special marker format makes the label just the first letter of the current
                // culture's abbreviated day name.
                if (dateFormat == global::b.a("\r"))
                {
                    text = formatInfo.GetAbbreviatedDayName(current.DayOfWeek).Substring(0, 1);
                }
                else
                {
                    // A failed conversion falls back to a fixed text instead of throwing during
                    // painting.
                    try
                    {
                        text = current.ToString(dateFormat, formatInfo);
                    }
                    catch
                    {
                        text = global::b.a(">;.?\u000E37?\u001C5(7;.");
                    }
                    // Any occurrence of the marker inside the formatted text is replaced with the
                    // first letter of the day name.
                    if (text.IndexOf(global::b.a("\r"), 0) >= 0)
                    {
                        string dayLetter = formatInfo.GetAbbreviatedDayName(current.DayOfWeek).Substring(0, 1);
                        text = text.Replace(global::b.a("\r"), dayLetter);
                    }
                }
                if (textBrush != null)
                {
                    g.DrawString(text, font, textBrush, textBounds, format);
                }
                g.DrawLine(pen, (float)x, tickTop + 2f, (float)x, tickTop + 8f);
                // Month and Year step by calendar, so their varying lengths are handled. Every
                // other interval steps by a fixed acl seconds.
                if (BottomTier.Interval == TimeLineInterval.Month)
                {
                    current = current.AddMonths(BottomTier.Count);
                }
                else if (BottomTier.Interval == TimeLineInterval.Year)
                {
                    current = current.AddYears(BottomTier.Count);
                }
                else
                {
                    current = current.AddSeconds(acl);
                }
                // x always advances by the same intervalWidth, so each month or year gets equal
                // screen width whatever its length.
                x += intervalWidth;
                textBounds.X = (float)x;
            }
            // The baseline is drawn at Bottom - 1 so it stays inside the bounds.
            g.DrawLine(pen, bounds.Left, bounds.Bottom - 1, bounds.Right - 1, bounds.Bottom - 1);
        }

        /// <summary>
        /// Shades the working and non-working hours of the item area.
        /// </summary>
        private void DrawWorkingHours(Graphics g, Rectangle bounds, DateTime startDate, int intervalWidth, int offset)
        {
            // Cells start at the same aligned boundary as the bottom-tier labels, so the shading
            // lines up with the ticks.
            DateTime start = GetIntervalStart(startDate, BottomTier.Interval, BottomTier.Count);
            DateTime end = start;
            // offset shifts the first cell relative to the left edge of the bounds.
            int x = offset + bounds.Left;
            int seconds = acl;
            while (x < bounds.Right)
            {
                if (BottomTier.Interval == TimeLineInterval.Year)
                {
                    end = start.AddYears(BottomTier.Count);
                }
                else if (BottomTier.Interval == TimeLineInterval.Month)
                {
                    end = start.AddMonths(BottomTier.Count);
                }
                else
                {
                    end = start.AddSeconds(seconds);
                }
                DateRange range = new DateRange(start, end);
                // The working-hour schema is asked for the ranges that fall inside each cell's
                // date range.
                TimeLineHourRangeCollection hourRanges = WorkingHourSchema.GetHourRanges(range);
                TimeLineFormatStyle workingStyle = new TimeLineFormatStyle(WorkingTimeFormatStyle);
                TimeLineFormatStyle backgroundStyle = new TimeLineFormatStyle(BackgroundFormatStyle);
                TimeLineFormatStyle rangeStyle = null;
                // When the schema returns ranges, the last range's IsWorkingTime decides between
                // the working and background styles. Otherwise the cell is shaded only if
                // WorkWeek, WorkStartTime and WorkEndTime mark its range as working time.
                if (hourRanges.Count > 0)
                {
                    // A cell spans one interval horizontally and runs from the top of the items
                    // area down to the bottom of the bounds.
                    Rectangle cell = new Rectangle(x, GetItemsTop(), intervalWidth, bounds.Bottom - GetItemsTop());
                    if (hourRanges[hourRanges.Count - 1].IsWorkingTime)
                    {
                        rangeStyle = hourRanges.GetFormatStyle(workingStyle);
                    }
                    else
                    {
                        rangeStyle = hourRanges.GetFormatStyle(backgroundStyle);
                    }
                    Brush brush = rangeStyle.CreateBackgroundBrush(cell);
                    if (brush != null)
                    {
                        g.FillRectangle(brush, cell);
                        rangeStyle.ReleaseBrushes();
                    }
                }
                else if (Conversions.IsWorkingTime(range, WorkWeek, WorkStartTime, WorkEndTime))
                {
                    Rectangle cell = new Rectangle(x, GetItemsTop(), intervalWidth, bounds.Bottom - GetItemsTop());
                    Brush brush = workingStyle.CreateBackgroundBrush(cell);
                    if (brush != null)
                    {
                        g.FillRectangle(brush, cell);
                    }
                }
                // The working style's brushes are released on every pass, because a new copy is
                // created per cell.
                workingStyle.ReleaseBrushes();
                x += intervalWidth;
                // The next cell starts exactly where this one ended, so cells tile the whole row.
                start = end;
            }
        }

        /// <summary>
        /// Draws the background of the item area.
        /// </summary>
        internal void DrawBackground(Graphics g, Rectangle bounds, Image image, Rectangle clipBounds, DateTime startDate, int intervalWidth, int offset)
        {
            // Nothing is drawn when the item area lies outside the clip.
            Rectangle visible = Rectangle.Intersect(clipBounds, bounds);
            if (visible.Width == 0 || visible.Height == 0)
            {
                return;
            }
            // A copy of adz is used, so filling in the control's BackColor when the style has none
            // leaves adz unchanged.
            TimeLineFormatStyle style = new TimeLineFormatStyle(adz);
            if (style.BackColor.IsEmpty)
            {
                style.BackColor = BackColor;
            }
            Brush brush = style.CreateBackgroundBrush(visible);
            if (brush != null)
            {
                g.FillRectangle(brush, visible);
            }
            style.ReleaseBrushes();
            if (BackgroundImage != null)
            {
                // The control's BackgroundImage is drawn in the adr mode over the full bounds.
                // DrawBackgroundImage clips only its early-exit check.
                DrawBackgroundImage(g, bounds, BackgroundImage, adr, clipBounds);
            }
            // Working hours are shaded only for Second, Minute, Hour and Day intervals.
            if (BottomTier.Interval != TimeLineInterval.Year && BottomTier.Interval != TimeLineInterval.Month && BottomTier.Interval != TimeLineInterval.Week)
            {
                DrawWorkingHours(g, bounds, startDate, intervalWidth, offset);
            }
            // The property getter creates the watermark object if needed, so aff is set by the
            // time Draw is called.
            if (WatermarkImage != null)
            {
                aff.Draw(g, bounds);
            }
        }

        /// <summary>
        /// Draws an image in the given bounds using the given draw mode.
        /// </summary>
        internal void DrawBackgroundImage(Graphics g, Rectangle bounds, Image image, BackgroundImageDrawMode drawMode, Rectangle clipBounds)
        {
            // An image wholly outside the clip is skipped before any drawing work.
            Rectangle visible = Rectangle.Intersect(clipBounds, bounds);
            if (visible.Width == 0 || visible.Height == 0)
            {
                return;
            }
            // An Empty mode falls back to adr. If adr is also Empty, the image is stretched.
            if (drawMode == Janus.Windows.TimeLine.BackgroundImageDrawMode.Empty)
            {
                drawMode = adr;
            }
            if (image != null)
            {
                switch (drawMode)
                {
                    case Janus.Windows.TimeLine.BackgroundImageDrawMode.Empty:
                    case Janus.Windows.TimeLine.BackgroundImageDrawMode.Stretch:
                        // Stretch scales the whole source image to fill the bounds exactly.
                        g.DrawImage(image, bounds, new Rectangle(0, 0, image.Width, image.Height), GraphicsUnit.Pixel);
                        return;
                    case Janus.Windows.TimeLine.BackgroundImageDrawMode.Tile:
                        // GDI+ anchors a TextureBrush's tiles to the coordinate origin, not to the
                        // top-left of the bounds.
                        Brush brush = new TextureBrush(image, WrapMode.Tile);
                        g.FillRectangle(brush, bounds);
                        brush.Dispose();
                        return;
                    case Janus.Windows.TimeLine.BackgroundImageDrawMode.Center:
                        // The clip is narrowed to the bounds so an image larger than them is
                        // cropped. The previous clip is restored afterwards.
                        Region region = new Region(bounds);
                        Region oldClip = g.Clip;
                        g.Clip = region;
                        // Example: bounds 100 wide and an image 140 wide give x = bounds.X - 20,
                        // so equal parts are cropped on each side.
                        int x = bounds.X + (bounds.Width - image.Width) / 2;
                        int y = bounds.Y + (bounds.Height - image.Height) / 2;
                        g.DrawImage(image, new Rectangle(x, y, image.Width, image.Height), new Rectangle(0, 0, image.Width, image.Height), GraphicsUnit.Pixel);
                        g.Clip = oldClip;
                        region.Dispose();
                        return;
                    default:
                        return;
                }
            }
        }

        /// <summary>
        /// Tiles the image row by row from the top-left of the bounds, resetting x for each row.
        /// The last row and column may reach past the bounds.
        /// </summary>
        private void DrawTiledImage(Graphics g, Image image, Rectangle bounds, Rectangle clipBounds)
        {
            int x = bounds.X;
            int y = bounds.Y;
            while (y < bounds.Bottom)
            {
                while (x < bounds.Right)
                {
                    Rectangle tile = new Rectangle(x, y, image.Width, image.Height);
                    g.DrawImage(image, tile, 0, 0, image.Width, image.Height, GraphicsUnit.Pixel);
                    x += image.Width;
                }
                x = bounds.X;
                y += image.Height;
            }
        }

        /// <summary>
        /// Centers the image at its natural size. An image larger than the bounds extends past them
        /// on every side equally.
        /// </summary>
        private void DrawCenteredImage(Graphics g, Image image, Rectangle bounds, Rectangle clipBounds)
        {
            int x = bounds.X + (bounds.Width - image.Width) / 2;
            int y = bounds.Y + (bounds.Height - image.Height) / 2;
            g.DrawImage(image, new Rectangle(x, y, image.Width, image.Height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel);
        }

        /// <summary>
        /// Scales the whole image to exactly fill the bounds.
        /// </summary>
        private void DrawStretchedImage(Graphics g, Image image, Rectangle bounds, Rectangle clipBounds)
        {
            g.DrawImage(image, bounds, 0, 0, image.Width, image.Height, GraphicsUnit.Pixel);
        }

        #endregion

        #region Методы
        /// <summary>
        /// Raises the <see cref="EditingItem"/> event. 
        /// </summary>
        /// <param name="item">Item being Editing</param>
        /// <returns>Whether the item was not canceled</returns>
        internal bool OnEditingItem(TimeLineItem item)
        {
            // Returns true when no handler set Cancel, which is how OnEditClick decides whether to
            // open the editor.
            ItemCancelEventArgs e = new ItemCancelEventArgs(item);
            this.OnEditingItem(e);
            return (!e.Cancel);
        }

        /// <summary>
        /// Raises the <see cref="ItemEdited"/> event.
        /// </summary>
        /// <param name="item">The Item that has been edited</param>
        internal void OnItemEdited(TimeLineItem item)
        {
            ItemEventArgs e = new ItemEventArgs(item);
            this.OnItemEdited(e);
        }
        #endregion

        #region Helper

        /// <summary>
        /// Gets or Sets the Focus Zone
        /// </summary>
        private FocusZone FocusedZone
        {
            get
            {
                return afg;
            }
            set
            {
                // Assigning the current zone does nothing. Otherwise the old zone is cleaned up
                // first (Items clears adm and adl, a tier loses focus), then the new tier gains
                // focus. Entering Items sets nothing further.
                if (afg != value)
                {
                    switch (afg)
                    {
                        case FocusZone.Items:
                            adm = null;
                            adl = null;
                            break;
                        case FocusZone.BottomTierScale:
                            BottomTier.SetFocus(false);
                            break;
                        case FocusZone.MiddleTierScale:
                            MiddleTier.SetFocus(false);
                            break;
                        case FocusZone.TopTierScale:
                            TopTier.SetFocus(false);
                            break;
                    }
                    afg = value;
                    switch (afg)
                    {
                        case FocusZone.BottomTierScale:
                            BottomTier.SetFocus(true);
                            break;
                        case FocusZone.MiddleTierScale:
                            MiddleTier.SetFocus(true);
                            break;
                        case FocusZone.TopTierScale:
                            TopTier.SetFocus(true);
                            break;
                    }
                }
            }
        }

        #endregion

        #region Свойства и Элементы управления Высокой Важности

        /// <summary>
        /// Indicates whether the Tab key is handled by the control to select items.
        /// </summary>
        [DefaultValue(true)]
        [Category("Behavior")]
        [Description("Indicates whether the Tab key is handled by the control to select items.")]
        public bool AcceptsTab
        {
            get
            {
                return afh;
            }
            set
            {
                // Stored without a repaint, since the value only changes how keys are handled.
                afh = value;
            }
        }

        #endregion

        #region Внутренние функции

        /// <summary>
        /// Computes the desired client bounds for client bounds that include row header column.
        /// </summary>
        /// <param name="itemAreaClientWidth">The item area client width.</param>
        /// <returns>The desired client bounds.</returns>
        internal int GetFullClientWidth(int itemAreaClientWidth)
        {
            // With groups, the width grows by aek for each entry of yz after the first, plus 1,
            // plus RowHeaderWidth when the last group is a row header. Example: 0 + 20 * (3 - 1) +
            // 1 + 100 = 141.
            if (Groups.Count > 0)
            {
                int fullWidth = itemAreaClientWidth + aek * (yz.Count - 1) + 1;
                if (ShowLastGroupAsRowHeader)
                {
                    fullWidth += RowHeaderWidth;
                }
                return fullWidth;
            }
            return itemAreaClientWidth;
        }
        #endregion

        #region Обработчики событий

        private void OnEditClick(object sender, EventArgs e)
        {
            // An item under the pointer takes priority. Its path returns before the group-toggle
            // code, even when editing is not allowed.
            if (adi != null)
            {
                OnDoubleClickStop();

                if (AllowEdit)
                {
                    // The editor is created only if no EditingItem handler cancels. A cancelled
                    // edit just repaints.
                    if (OnEditingItem(adi))
                    {
                        adj = new TimeLineEditor(this, adi, yb);
                        // The editor is added to Controls before its bounds are set, and is then
                        // clipped to the item area.
                        Controls.Add(adj);
                        Rectangle bounds = Conversions.ToRectangle(adi.Bounds);
                        // x is the left edge of the item area, right of any group columns and row
                        // header.
                        int x = GetFullClientWidth(ClientRectangle.Left);
                        // An item that starts left of the item area is trimmed, and its left edge
                        // is marked hidden. Example: bounds.X 50 and x 141 remove 91 pixels and
                        // move X to 141.
                        if (bounds.X < x)
                        {
                            int delta = x - bounds.X;
                            adj.LeftEdgeVisible = false;
                            bounds.Width -= delta;
                            bounds.X = x;
                        }
                        // An item reaching past the client area is trimmed on the right, and its
                        // right edge is marked hidden.
                        if (bounds.Right > ClientRectangle.Right)
                        {
                            int delta = bounds.Right - ClientRectangle.Right;
                            adj.RightEdgeVisible = false;
                            bounds.Width -= delta;
                        }
                        adj.Bounds = bounds;
                    }
                    else
                    {
                        Invalidate();
                    }
                }
                return;
            }
            if (adh != null)
            {
                // Toggles the group's expansion and repaints only its bounds.
                adh.SetExpanded(!adh.IsExpanded());
                Invalidate(Conversions.ToRectangle(adh.Bounds));
                // On the fifth toggle, and each one after it, OnDoubleClickStop runs.
                afi++;
                if (afi > 4)
                {
                    OnDoubleClickStop();
                }
            }
        }

        private void OnDoubleClickStop()
        {
            // xw is stopped only while it exists and is enabled, and its Interval is reset to the
            // system double-click time. SetHover(null) runs in every case.
            if (xw != null && xw.Enabled)
            {
                xw.Stop();
                xw.Interval = SystemInformation.DoubleClickTime;
            }
            SetHover(null);
        }
        #endregion
    }
}
