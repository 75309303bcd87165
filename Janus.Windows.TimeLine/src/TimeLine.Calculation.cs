/*
 * Holds the appearance defaults, date bounds and layout arithmetic of the TimeLine control. Source
 * rows from aai are walked by CalculateRows, which adds group rows to abs and hands each leaf
 * collection to CalculateItems; that method packs items into as few rows as fit, using DateDiff
 * for positions and GetTextWidth for label widths. Recalculate stacks the tier bands, sets scroll
 * ranges and computes abr, the pixel offset of the first interval boundary, plus acc and acd, the
 * visible span that ItemIsVisible tests against. Property setters either invalidate, call
 * RecalculateInfo, which only sets acg and invalidates, or call InvalidateScroll.
 * SuspendTimescaleValidation and ResumeTimescaleValidation must be called as a pair around tier
 * changes.
 */
using System;
using System.Collections;
using System.Resources;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.ComponentModel.Design.Serialization;
using System.Drawing.Text;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Windows.Forms.VisualStyles;
using Microsoft.Win32;
using Janus.Windows.Common;
using Janus.Windows.Common.Layouts;
using Janus.Windows.TimeLine.Internal;
using Janus.Windows.TimeLine.Design;



namespace Janus.Windows.TimeLine
{
	public partial class TimeLine : ScrollableBase
	{
		/// <summary>
		/// Base alpha mode for format styles. The per-color modes below fall back to it when they
		/// are Empty. The control invalidates only when the value actually changes.
		/// </summary>
		[DefaultValue(AlphaMode.Opaque)]
		[Category("Appearance")]
		[Description("Determines the default AlphaMode used in format styles with AlphaMode empty.")]
		public AlphaMode DefaultAlphaMode
		{
			get
			{
				return this.abj;
			}
			set
			{
				if (!Enum.IsDefined(typeof(AlphaMode), value))
				{
					throw new InvalidEnumArgumentException();
				}
				// Empty is refused because GetRealBackColorAlphaMode and GetRealForeColorAlphaMode
				// return this value whenever their own mode is Empty, so it must always be a
				// concrete mode.
				if (value == AlphaMode.Empty)
				{
					throw new InvalidOperationException("EmptyEnumMember");
				}
				if (this.abj != value)
				{
					this.abj = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// Unlike DefaultAlphaMode, Empty is accepted here and means the back color uses
		/// DefaultAlphaMode instead.
		/// </summary>
		[DefaultValue(AlphaMode.Empty)]
		[Description("Represents the default BackColorAlphaMode used in format styles with BackColorAlphaMode empty.")]
		[Category("Appearance")]
		public AlphaMode DefaultBackColorAlphaMode
		{
			get
			{
				return this.abk;
			}
			set
			{
				if (!Enum.IsDefined(typeof(AlphaMode), value))
				{
					throw new InvalidEnumArgumentException();
				}
				if (value != this.abk)
				{
					this.abk = value;
					base.Invalidate();
				}
			}
		}

		[Category("Appearance")]
		[DefaultValue(AlphaMode.Empty)]
		[Description("Represents the default ForeColorAlphaMode used in format styles with ForeColorAlphaMode empty.")]
		public AlphaMode DefaultForeColorAlphaMode
		{
			get
			{
				return this.abl;
			}
			set
			{
				if (!Enum.IsDefined(typeof(AlphaMode), value))
				{
					throw new InvalidEnumArgumentException();
				}
				if (value != this.abl)
				{
					this.abl = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// Accepts 0 to 255 inclusive. GetRealAlpha uses it only when DefaultAlphaMode is UseAlpha.
		/// </summary>
		[DefaultValue(255)]
		[Description("Determines the default alpha level used in format styles with Alpha property empty.")]
		[Category("Appearance")]
		public int DefaultAlpha
		{
			get
			{
				return this.abm;
			}
			set
			{
				if (value < 0 || value > 255)
				{
					throw new ArgumentOutOfRangeException();
				}
				if (this.abm != value)
				{
					this.abm = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// Resolves the back color mode with one level of fallback. For example, if abk is Empty
		/// and abj is Transparent, the result is Transparent.
		/// </summary>
		internal AlphaMode GetRealBackColorAlphaMode()
		{
			if (this.DefaultBackColorAlphaMode == AlphaMode.Empty)
			{
				return this.DefaultAlphaMode;
			}
			return this.DefaultBackColorAlphaMode;
		}

		internal AlphaMode GetRealForeColorAlphaMode()
		{
			if (this.DefaultForeColorAlphaMode == AlphaMode.Empty)
			{
				return this.DefaultAlphaMode;
			}
			return this.DefaultForeColorAlphaMode;
		}

		/// <summary>
		/// Maps abj to a numeric alpha: UseAlpha gives the stored abm, Transparent gives 0, and any
		/// other mode, such as Opaque, gives 255. It reads abj directly, so the per-color modes
		/// play no part here.
		/// </summary>
		internal int GetRealAlpha()
		{
			if (this.abj == AlphaMode.UseAlpha)
			{
				return this.abm;
			}
			if (this.abj == AlphaMode.Transparent)
			{
				return 0;
			}
			return 255;
		}

		[Description("The default percentage used in format styles with Blend empty. Valid values are from 0 to 1")]
		[DefaultValue(0f)]
		[Category("Appearance")]
		public float DefaultBlend
		{
			get
			{
				return this.abn;
			}
			// The range check sits inside the change test, so assigning the current value never
			// throws. Invalidate(true) also repaints child controls.
			set
			{
				if (this.abn != value)
				{
					if (value < 0f || value > 1f)
					{
						throw new ArgumentOutOfRangeException("Value", "Valid values are from 0 to 1.");
					}
					this.abn = value;
					base.Invalidate(true);
				}
			}
		}

		[Category("Appearance")]
		[Description("The color that blends with the BackColor of format styles with Blend greater than 0")]
		public Color BlendColor
		{
			get
			{
				return this.abo;
			}
			set
			{
				if (!this.abo.Equals(value))
				{
					this.abo = value;
					base.Invalidate(true);
				}
			}
		}

		/// <summary>
		/// ResetBlendColor and ShouldSerializeBlendColor form the designer pair for BlendColor.
		/// SystemColors.Window is the value that is not serialized.
		/// </summary>
		public void ResetBlendColor()
		{
			this.BlendColor = SystemColors.Window;
		}

		public bool ShouldSerializeBlendColor()
		{
			return !this.abo.Equals(SystemColors.Window);
		}

		/// <summary>
		/// Recomputes abp, the automatic row height, as the truncated font height plus 13; for
		/// example, a font height of 15.6 gives 15 + 13 = 28. A relayout is flagged because label
		/// widths depend on the font.
		/// </summary>
		protected override void OnFontChanged(EventArgs e)
		{
			base.OnFontChanged(e);
			this.abp = (int)this.Font.GetHeight() + 13;
			this.RecalculateInfo();
		}

		/// <summary>
		/// An explicit height in abq wins only when it is positive. -1, which ResetRowHeight
		/// writes, or 0 falls back to the font-based abp. Note that ShouldSerializeRowHeight treats
		/// only -1 as the default, so a stored 0 is still serialized.
		/// </summary>
		public int RowHeight
		{
			get
			{
				if (this.abq > 0)
				{
					return this.abq;
				}
				return this.abp;
			}
			set
			{
				if (this.abq != value)
				{
					this.abq = value;
					this.InvalidateScroll();
				}
			}
		}

		public bool ShouldSerializeRowHeight()
		{
			return this.abq != -1;
		}

		public void ResetRowHeight()
		{
			this.RowHeight = -1;
		}

		/// <summary>
		/// Rebuilds aao as a flat array of every group row in pre-order, each parent before its
		/// children. The array is empty when yz has no entries or no source rows exist.
		/// </summary>
		private void UpdateCanvasBlock()
		{
			if (this.yz.Count == 0 || this.aai == null || this.aai.Rows == null)
			{
				this.aao = new TimeLineGroupRow[0];
				return;
			}
			// Rows are gathered in an ArrayList first, because the final count is unknown until
			// the recursion ends.
			ArrayList temp = new ArrayList();
			this.AddGroupRows(this.aai.Rows, temp, null);
			this.aao = new TimeLineGroupRow[temp.Count];
			for (int i = 0; i < temp.Count; i++)
			{
				TimeLineGroupRow groupRow = (TimeLineGroupRow)temp[i];
				this.aao.SetValue(groupRow, i);
			}
		}

		/// <summary>
		/// Recursive pre-order walk. Only rows of type Group are wrapped and followed into their
		/// children. Each wrapper gets the enclosing group row as its parent, or null at the top.
		/// </summary>
		private void AddGroupRows(RowCollection rows, ArrayList temp, TimeLineGroupRow parent)
		{
			foreach (Janus.Windows.TimeLine.Internal.SourceRow row in rows)
			{
				if (row.Type == RowType.Group)
				{
					TimeLineGroupRow groupRow = new TimeLineGroupRow(row.GroupIndex, row.GroupSequence, row.Guid, row, this, parent);
					temp.Add(groupRow);
					this.AddGroupRows(row.Rows, temp, groupRow);
				}
			}
		}

		/// <summary>
		/// Builds the display rows in abs. A collection with a Group is a grouping level: each
		/// source row becomes a Group row, appended before its children, so abs lists every group
		/// ahead of its content. A collection without a Group holds items, which go to
		/// CalculateItems.
		/// </summary>
		private void CalculateRows(Graphics g, RowCollection rows, Janus.Windows.TimeLine.Internal.Row parent)
		{
			if (rows.Group == null)
			{
				// Leaf items take the group id of the enclosing group row, or 0 at the top level.
				// This branch reads parent.Row, so parent must not be null; CalculateCanvas passes
				// a root row.
				if (parent.Row.Group != null)
				{
					this.CalculateItems(rows, g, parent, parent.Row.Group.GroupId);
					return;
				}
				this.CalculateItems(rows, g, parent, 0);
				return;
			}
			else
			{
				foreach (Janus.Windows.TimeLine.Internal.SourceRow row in rows)
				{
					Janus.Windows.TimeLine.Internal.Row temp = new Janus.Windows.TimeLine.Internal.Row(RowType.Group, row, parent);
					temp.GroupId = rows.Group.GroupId;
					this.abs.AddRow(temp);
					if (row.Rows != null)
					{
						this.CalculateRows(g, row.Rows, temp);
					}
				}
				return;
			}
		}

		/// <summary>
		/// Lower bound of the timeline. Only the date part is checked against abu and against the
		/// lowest accepted date, but the full value is stored. If FirstDate falls before the new
		/// minimum, it is pulled forward to it.
		/// </summary>
		[Description("The minimum allowable date.")]
		[Editor(typeof(DateTimeEditor), typeof(UITypeEditor))]
		[Category("Dates")]
		[TypeConverter(typeof(Janus.Windows.TimeLine.Design.DateTimeConverter))]
		public DateTime MinDate
		{
			get
			{
				return this.abt;
			}
			set
			{
				if (this.abt != value)
				{
					if (value.Date > this.abu)
					{
						throw new ArgumentOutOfRangeException("Value");
					}
					if (value.Date < new System.DateTime(1, 2, 1))
					{
						throw new ArgumentOutOfRangeException(value.ToShortDateString() + Strings.DateIsEarlierThanMinDate);
					}
					this.abt = value;
					if (this.abt > FirstDate)
					{
						FirstDate = this.abt;
					}
					this.InvalidateScroll();
				}
			}
		}

		/// <summary>
		/// The default is one month after DateTime.MinValue, which is the lowest value the setter
		/// accepts.
		/// </summary>
		public bool ShouldSerializeMinDate()
		{
			return !this.abt.Equals(DateTime.MinValue.Date.AddMonths(1));
		}

		public void ResetMinDate()
		{
			MinDate = DateTime.MinValue.Date.AddMonths(1);
		}

		/// <summary>
		/// Mirror of MinDate. The value may not precede abt or pass the highest accepted date. If
		/// the first visible date yg now lies after the maximum, FirstDate is moved back to it.
		/// </summary>
		[Description("The maximum allowable date")]
		[Category("Dates")]
		public DateTime MaxDate
		{
			get
			{
				return this.abu;
			}
			set
			{
				if (this.abu != value)
				{
					if (value.Date < this.abt)
					{
						throw new ArgumentOutOfRangeException("Value");
					}
					if (value.Date > new System.DateTime(9998, 12, 31))
					{
						throw new ArgumentOutOfRangeException(value.ToShortDateString() + Strings.DateIsLaterThanMaxDate);
					}
					this.abu = value;
					if (this.abu < this.yg)
					{
						FirstDate = this.abu;
					}
					this.InvalidateScroll();
				}
			}
		}

		public void ResetMaxDate()
		{
			MaxDate = DateTime.MaxValue.Date.AddYears(-1);
		}

		/// <summary>
		/// The default is one year before DateTime.MaxValue, which is the same day as the setter's
		/// upper limit.
		/// </summary>
		public bool ShouldSerializeMaxDate()
		{
			return !this.abu.Equals(DateTime.MaxValue.Date.AddYears(-1));
		}

		/// <summary>
		/// start and end are positions in bottom-tier units from MinDate, as DateDiff returns them;
		/// acc and acd bound the visible span. For example, with acc=10 and acd=20, an item 5..12
		/// is visible through the overlap test, and an item 20..25 is visible through the first
		/// test, since start &lt;= acd.
		/// </summary>
		private bool ItemIsVisible(double start, double end)
		{
			return (start >= this.acc && start <= this.acd) || (end > this.acc && start < this.acd);
		}

		[DefaultValue(true)]
		[Description("Specifies if a bar indicating the duration should be displayed on top of the items.")]
		[Category("TimeLine Items")]
		public bool ShowItemsDurationBar
		{
			get
			{
				return this.abx;
			}
			set
			{
				if (this.abx != value)
				{
					this.abx = value;
					base.Invalidate();
				}
			}
		}

		[Category("TimeLine Items")]
		[DefaultValue(true)]
		[Description("Specifies if the text of the items should be displayed.")]
		public bool ShowLabel
		{
			get
			{
				return this.aby;
			}
			set
			{
				// A relayout is needed because label widths feed the row packing in
				// CalculateItems.
				if (this.aby != value)
				{
					this.aby = value;
					this.RecalculateInfo();
				}
			}
		}

		/// <summary>
		/// A negative value means no limit. GetItemText truncates to this many characters and
		/// appends an ellipsis string.
		/// </summary>
		[Description("Indicates maximum number of characters displayed in an item.")]
		[DefaultValue(-1)]
		[Category("TimeLine Items")]
		public int MaximumLabelLength
		{
			get
			{
				return this.abz;
			}
			set
			{
				if (this.abz != value)
				{
					this.abz = value;
					this.RecalculateInfo();
				}
			}
		}

		[DefaultValue(true)]
		[Description("Indicates whether multiselect is allowed")]
		[Category("Behavior")]
		public bool MultiSelect
		{
			get
			{
				return this.aca;
			}
			set
			{
				this.aca = value;
			}
		}

		[DefaultValue(20)]
		[Category("TimeLine Items")]
		[Description("Indicates the minimum allowed width for the items")]
		public int MinItemWidth
		{
			get
			{
				return this.acb;
			}
			// Values below 2 are clamped to 2. In FixedWidthEqualsToDefaultMinimum mode
			// GetTextWidth returns this width for every item.
			set
			{
				if (this.acb != value)
				{
					if (value < 2)
					{
						value = 2;
					}
					this.acb = value;
					this.RecalculateInfo();
				}
			}
		}

		/// <summary>
		/// Builds the label as aal, item text and aam joined by colons, leaving out empty parts. It
		/// then replaces Strings.Colons with a single colon and truncates. For example, with abz=5
		/// and only "Meeting", the result is "Meeti" followed by Strings.ThreeDots.
		/// </summary>
		internal string GetItemText(TimeLineItem item)
		{
			string text = String.Empty;
			if (this.aal != string.Empty)
			{
				text = this.aal + ":";
			}
			text += item.Text;
			if (this.aam != string.Empty)
			{
				text = text + ":" + this.aam;
			}
			text = text.Replace(Strings.Colons, ":");
			if (this.abz >= 0 && text.Length > this.abz)
			{
				text = text.Remove(this.abz, text.Length - this.abz) + Strings.ThreeDots;
			}
			return text;
		}

		/// <summary>
		/// Packs items greedily into rows. Each item goes into the first existing row whose
		/// EndBlockPosition is at or before the item's start; otherwise a new Record row is added
		/// to abs. A row's end is the later of start + label width and start + duration. For
		/// example, with yh=40, start 3, an 80 px label and duration 1.5, the end is max(3+2, 4.5)
		/// = 5. An item at 4 then opens a new row, and one at 6 reuses the first.
		/// </summary>
		private void CalculateItems(RowCollection rows, Graphics g, Janus.Windows.TimeLine.Internal.Row parent, int groupid)
		{
			// aak makes the font size be recomputed once before measuring, then it is cleared.
			if (this.aak)
			{
				this.RecalculateFontSize();
				this.aak = false;
			}
			int addedRows = 0;
			RowTempItemCollection tempRows = new RowTempItemCollection();
			// Dividing pixel widths by yh turns them into DateDiff units, the same scale
			// Recalculate multiplies by yh to get pixels.
			float minPxItemWidth = (float)this.yh;
			StringFormat stringFormat = new StringFormat();
			stringFormat.LineAlignment = StringAlignment.Center;
			stringFormat.FormatFlags |= StringFormatFlags.NoWrap;
			stringFormat.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces;
			string itemText = String.Empty;
			TimeLineFormatStyle baseStyle = new TimeLineFormatStyle(this.ady);
			// When addRow is true, the overlap test in the loop below is skipped, so once the
			// first row exists every following item lands in it.
			bool addRow = this.ShowLastGroupAsRowHeader && this.Groups.Count > 0 && !parent.HasParent;
			bool addSkippingLastLevel = this.ShowLastGroupAsRowHeader && this.yz.Count > 0;
			// The count of abs before this call marks the index of the first row this call will
			// add. The header merge at the end uses it.
			int skippedLastLevels = this.abs.Count;
			foreach (Janus.Windows.TimeLine.Internal.SourceRow row in rows)
			{
				TimeLineItem item = row.Item;
				item.GroupID = groupid;
				object start = item.StartTime;
				DateTime end = item.EndTime;
				// Items whose StartTime is DBNull are skipped; they are neither positioned nor
				// given a row.
				if (start != DBNull.Value)
				{
					DateTime itemStart = DateTime.MinValue;
					try
					{
						itemStart = (DateTime)start;
					}
					catch
					{
					}
					double startPoint = this.DateDiff(this.MinDate, itemStart);
					if (this.aby)
					{
						itemText = this.GetItemText(item);
					}
					bool added = true;
					foreach (RowTempItem tempRow in tempRows)
					{
						if (!addRow && tempRow.EndBlockPosition > startPoint)
						{
							continue;
						}
						added = false;
						double itemWidth = this.DateDiff(itemStart, end);
						tempRow.EndBlockPosition = startPoint + this.GetTextWidth(g, itemText, item, stringFormat, baseStyle) / minPxItemWidth;
						item.Width = itemWidth;
						if (itemWidth + startPoint > tempRow.EndBlockPosition)
						{
							tempRow.EndBlockPosition = itemWidth + startPoint;
						}
						item.CurrentEndBlockPosition = tempRow.EndBlockPosition;
						item.Position = startPoint;
						item.CurrentEndBlockPosition = tempRow.EndBlockPosition;
						break;
					}
					if (added)
					{
						addedRows++;
						Janus.Windows.TimeLine.Internal.Row tRow = new Janus.Windows.TimeLine.Internal.Row(RowType.Record, groupid, parent);
						if (addSkippingLastLevel && parent != null)
						{
							TimeLineGroupRow t = this.GetParentRow(parent.Row.GroupSequence, groupid, parent.Row);
							tRow.GroupRow = t;
						}
						RowTempItem emptyLine = tempRows.Add();
						double itemWidth = this.DateDiff(itemStart, end);
						emptyLine.EndBlockPosition = startPoint + this.GetTextWidth(g, itemText, item, stringFormat, baseStyle) / minPxItemWidth;
						item.Width = itemWidth;
						if (itemWidth + startPoint > emptyLine.EndBlockPosition)
						{
							emptyLine.EndBlockPosition = itemWidth + startPoint;
						}
						item.CurrentEndBlockPosition = emptyLine.EndBlockPosition;
						item.Position = startPoint;
						item.CurrentEndBlockPosition = emptyLine.EndBlockPosition;
						this.abs.AddRow(tRow);
					}
				}
			}
			// When the last group is shown as a row header, the first row added here gets one
			// header rectangle spanning all added rows, and the rest get empty bounds. The height
			// subtracts one pixel per shared border; for example, 3 rows of height 20 give 60 - 2
			// = 58. The left edge is indented by aek per group level.
			if (addSkippingLastLevel && addedRows > 0)
			{
				Janus.Windows.TimeLine.Internal.Row visibleRow = this.abs.RowAt(skippedLastLevels);
				int width = this.RowHeaderWidth;
				int left = this.ClientRectangle.Left + this.aek * groupid;
				Rectangle bounds = new Rectangle(left, 0, width, this.RowHeight * (this.abs.Count - skippedLastLevels) - (this.abs.Count - (skippedLastLevels + 1)));
				visibleRow.bounds = bounds;
				for (int actualIndex = skippedLastLevels + 1; actualIndex < this.abs.Count; actualIndex++)
				{
					Janus.Windows.TimeLine.Internal.Row r2 = this.abs.RowAt(actualIndex);
					r2.bounds = Rectangle.Empty;
				}
			}
			// The parent records how many rows its items needed. The base style is freed because
			// it is built anew on each call.
			parent.TotalRows = addedRows;
			baseStyle.Free();
		}

		private ItemSizeMode GetItemSizeMode()
		{
			return this.ItemSizeMode;
		}

		/// <summary>
		/// Returns the pixel width an item needs. This is the thumb width, plus a 2 px gap when
		/// there is a thumb, plus the measured text, plus 4. A 16 px thumb and 50 px text give 18 +
		/// 50 + 4 = 72. In FixedWidthEqualsToDefaultMinimum mode it returns acb without measuring.
		/// </summary>
		internal float GetTextWidth(Graphics g, string text, TimeLineItem item, StringFormat format, TimeLineFormatStyle baseForeStyle)
		{
			if (this.GetItemSizeMode() == ItemSizeMode.FixedWidthEqualsToDefaultMinimum)
			{
				return (float)this.acb;
			}
			float extraSpace = 0f;
			extraSpace += this.GetThumbWidth(item);
			if (extraSpace > 0f)
			{
				extraSpace += 2f;
			}
			TimeLineFormatStyle mergedWithForeStyle = baseForeStyle;
			if (!item.FormatStyle.IsEmpty)
			{
				mergedWithForeStyle = mergedWithForeStyle.Merge(item.FormatStyle);
			}
			TimeLineFormatStyle finalForeStyle = mergedWithForeStyle;
			// Conditions are applied in collection order. One with AllowMerge stacks on the styles
			// gathered so far. One without AllowMerge starts again from the item's merged style,
			// dropping earlier condition styles, so the last such true condition resets the stack.
			foreach (TimeLineFormatCondition condition in this.aep)
			{
				if (condition.Enabled && condition.IsTrue(item))
				{
					if (condition.AllowMerge)
					{
						finalForeStyle = finalForeStyle.Merge(condition.FormatStyle);
					}
					else
					{
						finalForeStyle = mergedWithForeStyle.Merge(condition.FormatStyle);
					}
				}
			}
			// A layout width of 0 puts no width limit on MeasureString, and NoWrap keeps the text
			// on one line.
			extraSpace += g.MeasureString(text, finalForeStyle.MergedFont(this.Font), 0, format).Width + 4f;
			finalForeStyle.Free();
			mergedWithForeStyle.Free();
			return extraSpace;
		}

		/// <summary>
		/// Returns endDate minus startDate in bottom-tier units, each unit being Count intervals.
		/// Year uses whole years plus the day-of-year difference over the length of endDate's year;
		/// for example, day 100 to day 283 one non-leap year later gives 1 + 183/365 ≈ 1.50. The
		/// result is negative when endDate precedes startDate.
		/// </summary>
		internal double DateDiff(DateTime startDate, DateTime endDate)
		{
			double dateDiff = 0.0;
			switch (this.BottomTier.Interval)
			{
			case TimeLineInterval.Year:
				dateDiff = (double)(endDate.Year - startDate.Year) / (double)this.BottomTier.Count;
				double daysDiff = (double)endDate.DayOfYear - (double)startDate.DayOfYear;
				if (System.DateTime.IsLeapYear(endDate.Year))
				{
					dateDiff += daysDiff / 366.0 / (double)this.BottomTier.Count;
				}
				else
				{
					dateDiff += daysDiff / 365.0 / (double)this.BottomTier.Count;
				}
				break;
			case TimeLineInterval.Month:
			{
				// startDate is moved to day 1, but its original day is kept. For example, from day
				// 10 to day 25 of the next month in a 30-day month, with a count of 1, the result
				// is 1 + 15/30 = 1.5.
				int startDay = startDate.Day;
				startDate = new System.DateTime(startDate.Year, startDate.Month, 1);
				dateDiff = (double)(endDate.Year - startDate.Year);
				dateDiff *= 12.0 / (double)this.aed.Count;
				dateDiff += (double)(endDate.Month - startDate.Month) / (double)this.aed.Count;
				int monthDays = System.DateTime.DaysInMonth(endDate.Year, endDate.Month);
				int dayDiff = endDate.Day - startDay;
				dateDiff += (double)dayDiff / (double)monthDays / (double)this.aed.Count;
				break;
			}
			case TimeLineInterval.Week:
			{
				startDate = startDate.Date;
				TimeSpan temp1 = endDate.Date.Subtract(startDate.Date);
				// For weeks acl is 604800 times Count, so the factor reduces to 1/Count. For
				// example, 14 days with a count of 1 gives 2.
				dateDiff = temp1.TotalDays / 7.0 * (86400.0 / ((double)this.acl / 7.0));
				dateDiff += (endDate.TimeOfDay.TotalDays - startDate.TimeOfDay.TotalDays) / 7.0 * (86400.0 / ((double)this.acl / 7.0));
				break;
			}
			default:
			{
				// The general case scales days by 86400/acl. For example, with hours (acl 3600), 1
				// day and 6 hours gives 24 + 0.25×24 = 30. Time of day is added as a fraction.
				TimeSpan tempy = endDate.Date.Subtract(startDate.Date);
				dateDiff = tempy.TotalDays * (86400.0 / (double)this.acl);
				dateDiff += (endDate.TimeOfDay.TotalDays - startDate.TimeOfDay.TotalDays) * (86400.0 / (double)this.acl);
				break;
			}
			}
			return dateDiff;
		}

		/// <summary>
		/// Each visible tier is as tall as its font height plus 14; hidden tiers get 0.
		/// auxTotalHeight is the sum of all three heights. The rest runs only when
		/// BottomTier.ShowToday is set.
		/// </summary>
		private void CalculateTiers(Graphics g)
		{
			if (this.aee == TimescaleTiers.ThreeTiers)
			{
				this.TopTier.Height = (int)this.aeb.Font.GetHeight(g) + 14;
				this.aco = (int)g.MeasureString("\r", this.aeb.Font, 0).Width;
			}
			else
			{
				this.TopTier.Height = 0;
			}
			if (this.aee != TimescaleTiers.OneTier)
			{
				this.MiddleTier.Height = (int)this.aec.Font.GetHeight(g) + 14;
				if (this.TimescaleTiers == TimescaleTiers.TwoTiers)
				{
					this.aco = (int)g.MeasureString("\r", this.MiddleTier.Font, 0).Width;
				}
			}
			else
			{
				this.MiddleTier.Height = 0;
			}
			this.BottomTier.Height = (int)this.aed.Font.GetHeight(g) + 14;
			this.acn = (int)g.MeasureString("\r", this.BottomTier.Font, 0).Width;
			base.auxTotalHeight = this.TopTier.Height + this.MiddleTier.Height + this.BottomTier.Height;
			this.ack = false;
			if (this.BottomTier.ShowToday)
			{
				// For daily intervals the ado range is snapped to whole days: start to midnight,
				// and end up to the next midnight unless it is already midnight.
				if (this.BottomTier.Interval == TimeLineInterval.Day)
				{
					this.ado.Start = this.ado.Start.Date;
					if (this.ado.End.TimeOfDay != TimeSpan.Zero)
					{
						this.ado.End = this.ado.End.Date.AddDays(1.0);
					}
				}
				this.CalculateFontSize(g);
				// acl becomes the seconds in one interval times Count, the divisor DateDiff and
				// Recalculate use. Month and Year also drop the time of day from the first date.
				switch (this.BottomTier.Interval)
				{
				case TimeLineInterval.Second:
					this.acl = 1;
					break;
				case TimeLineInterval.Minute:
					this.acl = 60;
					break;
				case TimeLineInterval.Hour:
					this.acl = 3600;
					break;
				case TimeLineInterval.Day:
					this.acl = 86400;
					break;
				case TimeLineInterval.Month:
					this.FirstDate = this.yg.Date;
					this.acl = 86400;
					break;
				case TimeLineInterval.Year:
					this.FirstDate = this.yg.Date;
					this.acl = 86400;
					break;
				case TimeLineInterval.Week:
					this.acl = 604800;
					break;
				}
				this.acl *= this.BottomTier.Count;
				this.adp = this.ado.End;
				this.RecalculateInfo();
				this.InvalidateScroll();
				this.BottomTier.ValidationInProcess = false;
			}
		}

		/// <summary>
		/// Stacks the visible tiers downward from the client top, leaving 1 px between them. For
		/// example, heights 28, 28 and 30 put the bands at 0, 29 and 58. Hidden tiers get
		/// Rectangle.Empty.
		/// </summary>
		private void CommitVScrollRect()
		{
			int lastTier = this.ClientRectangle.Top;
			int topTierLeft = this.ClientRectangle.Left;
			if (this.aee == TimescaleTiers.ThreeTiers)
			{
				this.TopTier.CommitRectangle(new Rectangle(topTierLeft, lastTier, this.ClientRectangle.Width, this.TopTier.Height));
				lastTier += this.TopTier.Height + 1;
			}
			else
			{
				this.TopTier.CommitRectangle(Rectangle.Empty);
			}
			if (this.aee != TimescaleTiers.OneTier)
			{
				this.MiddleTier.CommitRectangle(new Rectangle(topTierLeft, lastTier, this.ClientRectangle.Width, this.MiddleTier.Height));
				lastTier += this.aec.Height + 1;
			}
			else
			{
				this.MiddleTier.CommitRectangle(Rectangle.Empty);
			}
			this.BottomTier.CommitRectangle(new Rectangle(topTierLeft, lastTier, this.ClientRectangle.Width, this.BottomTier.Height));
		}

		/// <summary>
		/// Lays out the visible window. Rows visible is (client height - tier height) / (RowHeight
		/// - 1), since rows share a border line. For example, (400 - 90) / 20 = 15.
		/// </summary>
		private void Recalculate(Graphics g)
		{
			this.SetHScrollVisible(true);
			this.CommitVScrollRect();

			if (this.aap != null && this.aap.Count > 0)
			{
				this.VScroll(0, (this.aap.Count) - 1, (this.ClientRectangle.Height - this.auxTotalHeight) / (this.RowHeight - 1), this.aen.TotalRows);
			}
			else
			{
				this.VScroll(0, 0, (this.ClientRectangle.Height - this.auxTotalHeight) / (this.RowHeight - 1), 0);
			}
			// If all rows fit, the vertical bar is hidden; otherwise it is shown. Either toggle
			// changes the client area, so the method re-runs and returns.
			if ((this.ClientRectangle.Height - this.auxTotalHeight) / (this.RowHeight - 1) >= (this.aap != null ? this.aap.Count : 0))
			{
				if (this.HVScroll)
				{
					this.VScroll(false);
					this.Recalculate(g);
					return;
				}
			}
			else if (!this.HVScroll)
			{
				this.VScroll(true);
				this.Recalculate(g);
				return;
			}
			// acc is the position of the first visible date yg, measured from MinDate.
			this.acc = this.DateDiff(this.MinDate, this.yg);
			// This holds the client width divided by yh, the number of whole bottom-tier units
			// across the view.
			int pixelsPerSecond = this.ClientRectangle.Width / this.yh;
			this.abr = this.ClientRectangle.Left;
			// abr is pushed left by the distance from the preceding interval boundary to yg, so
			// drawing starts on a whole interval. For example, with Hour, 900 s past the boundary,
			// acl 3600 and yh 80, abr drops by 20 px.
			DateTime firstRealDate = this.IntervalTruncate(this.yg, this.BottomTier.Interval, this.BottomTier.Count);
			switch (this.BottomTier.Interval)
			{
			case TimeLineInterval.Second:
				// blockWidth is computed only while it is -1, on the first pass, and kept
				// afterward. Each interval has its own base constant.
				if (this.blockWidth == -1)
				{
					this.blockWidth = (120 + (pixelsPerSecond / 2)) * 11;
					this.Canvas.ModifyItemFormatSize(11);
					this.Canvas.ModifyGroupFormatSize(11);
				}
				this.HInterval(0, 180 + pixelsPerSecond, this.ClientRectangle.Width / this.yh, this.blockWidth);
				if (firstRealDate != this.yg)
				{
					this.abr -= (float)this.yg.Subtract(firstRealDate).TotalSeconds / (float)this.acl * (float)this.yh;
				}
				else
				{
					this.abr -= (float)this.yg.TimeOfDay.Seconds / (float)this.acl * (float)this.yh;
				}
				break;
			case TimeLineInterval.Minute:
				if (this.blockWidth == -1)
				{
					this.blockWidth = (120 + (pixelsPerSecond / 2)) * 11;
					this.Canvas.ModifyItemFormatSize(11);
					this.Canvas.ModifyGroupFormatSize(11);
				}
				this.HInterval(0, 180 + pixelsPerSecond, this.ClientRectangle.Width / this.yh, this.blockWidth);
				if (firstRealDate != this.yg)
				{
					this.abr -= (float)this.yg.Subtract(firstRealDate).TotalSeconds / (float)this.acl * (float)this.yh;
				}
				else
				{
					this.abr -= (float)this.yg.TimeOfDay.Seconds / (float)this.acl * (float)this.yh;
				}
				break;
			case TimeLineInterval.Hour:
				if (this.blockWidth == -1)
				{
					this.blockWidth = (77 + (pixelsPerSecond / 2)) * 11;
					this.Canvas.ModifyItemFormatSize(11);
					this.Canvas.ModifyGroupFormatSize(11);
				}
				this.HInterval(0, 154 + pixelsPerSecond, this.ClientRectangle.Width / this.yh, this.blockWidth);
				if (firstRealDate != this.yg)
				{
					this.abr -= (float)this.yg.Subtract(firstRealDate).TotalSeconds / (float)this.acl * (float)this.yh;
				}
				else
				{
					this.abr -= (float)(this.yg.TimeOfDay.Minutes * 60 + this.yg.TimeOfDay.Seconds) / (float)this.acl * (float)this.yh;
				}
				break;
			case TimeLineInterval.Month:
			{
				if (this.blockWidth == -1)
				{
					this.blockWidth = 12 + (pixelsPerSecond / 2);
					this.Canvas.ModifyItemFormatSize(11);
					this.Canvas.ModifyGroupFormatSize(11);
				}
				this.HInterval(0, 24 + pixelsPerSecond, this.ClientRectangle.Width / this.yh, this.blockWidth);
				// The day fraction uses the length of FirstDate's month. For example, day 16 of a
				// 30-day month with yh 60 and a count of 1 moves abr 15 × 2 = 30 px.
				int yearDays = System.DateTime.DaysInMonth(this.FirstDate.Year, this.FirstDate.Month);
				if (firstRealDate.Month != this.yg.Month || firstRealDate.Year != this.yg.Year)
				{
					this.abr -= (float)((this.yg.Year - firstRealDate.Year) * 12) * (float)this.yh / this.aed.Count;
					this.abr -= (float)(this.yg.Month - firstRealDate.Month) * (float)this.yh / this.aed.Count;
				}
				this.abr -= (this.yg.Day - 1) * ((float)this.yh / (float)yearDays) / this.BottomTier.Count;
				break;
			}
			case TimeLineInterval.Week:
				if (this.blockWidth == -1)
				{
					this.blockWidth = (23 + (pixelsPerSecond / 2)) * 11;
					this.Canvas.ModifyItemFormatSize(11);
					this.Canvas.ModifyGroupFormatSize(11);
				}
				this.HInterval(0, 46 + pixelsPerSecond, this.ClientRectangle.Width / this.yh, this.blockWidth);
				this.abr -= (float)this.yg.Subtract(firstRealDate).TotalSeconds / (float)this.acl * (float)this.yh;
				break;
			case TimeLineInterval.Year:
			{
				if (this.blockWidth == -1)
				{
					this.blockWidth = 12 + (pixelsPerSecond / 2);
					this.Canvas.ModifyItemFormatSize(11);
					this.Canvas.ModifyGroupFormatSize(11);
				}
				this.HInterval(0, 24 + pixelsPerSecond, this.ClientRectangle.Width / 300, this.blockWidth);
				if (firstRealDate.Year != this.yg.Year)
				{
					this.abr -= (float)(this.yg.Year - firstRealDate.Year) * (float)this.yh / this.aed.Count;
				}
				// Days already past in the year are converted to pixels at yh per 365 or 366 days.
				if (System.DateTime.IsLeapYear(FirstDate.Year))
				{
					this.abr -= (this.yg.DayOfYear - 1) * (this.yh / 366f);
				}
				else
				{
					this.abr -= (this.yg.DayOfYear - 1) * (this.yh / 365f);
				}
				break;
			}
			case TimeLineInterval.Day:
				if (this.blockWidth == -1)
				{
					this.blockWidth = (41 + (pixelsPerSecond / 2)) * 11;
					this.Canvas.ModifyItemFormatSize(11);
					this.Canvas.ModifyGroupFormatSize(11);
				}
				this.HInterval(0, 82 + pixelsPerSecond, this.ClientRectangle.Width / this.yh, this.blockWidth);
				if (firstRealDate != this.yg)
				{
					this.abr -= (float)this.yg.Subtract(firstRealDate).TotalSeconds / this.acl * this.yh;
				}
				else
				{
					this.abr -= (float)this.yg.TimeOfDay.TotalSeconds / this.acl * this.yh;
				}
				break;
			}
			// The search is given a date one unit past the right edge: whole years or months for
			// those intervals, and seconds with one extra acl for the rest.
			if (this.BottomTier.Interval == TimeLineInterval.Year)
			{
				this.IntervalsBinarySearch(this.yg.AddYears((int)(((float)this.ClientRectangle.Width / (float)this.yh) * this.BottomTier.Count) + 1));
			}
			else if (this.BottomTier.Interval == TimeLineInterval.Month)
			{
				this.IntervalsBinarySearch(this.yg.AddMonths((int)(((float)this.ClientRectangle.Width / (float)this.yh) * this.BottomTier.Count) + 1));
			}
			else
			{
				this.IntervalsBinarySearch(this.yg.AddSeconds(((float)((float)this.ClientRectangle.Width / (float)this.yh) * this.acl) + this.acl));
			}
			// With the whole MinDate to MaxDate span on screen, the horizontal bar is hidden.
			if (this.FirstDate <= this.MinDate && this.ace >= this.MaxDate)
			{
				this.SetHScrollVisible(false);
			}
			else
			{
				this.SetHScrollVisible(true);
			}

			// acd is the position of ace, the right end of the span that ItemIsVisible tests.
			this.acd = this.DateDiff(this.MinDate, this.ace);
			this.EventTimeline();
			// Clips the label editor to the area right of the row header (aek per group level plus
			// 1) and left of the client right edge. CanLeft and CanRight record whether each side
			// was cut. For example, with a limit of 121, X 100 and width 80, the result is X 121,
			// width 59, CanLeft false.
			if (this.adj != null && this.LabelItemToEdit != null)
			{
				Rectangle rect = RectangleUtil.ToRectangle(this.adi.ItemRect);
				int r = this.ClientRectangle.Left + this.aek * this.adi.GroupID + 1;
				if (rect.X < r)
				{
					int wDiff = r - rect.X;
					this.adj.CanLeft = false;
					rect.Width -= wDiff;
					rect.X = r;
				}
				else
				{
					this.adj.CanLeft = true;
				}
				if (rect.Right > this.ClientRectangle.Right)
				{
					int wDiff = rect.Right - this.ClientRectangle.Right;
					this.adj.CanRight = false;
					rect.Width -= wDiff;
				}
				else
				{
					this.adj.CanRight = true;
				}
				this.adj.Bounds = rect;
			}
			this.acf = false;
		}

		/// <summary>
		/// Does no layout work itself: it sets acg and requests a repaint. CalculateCanvas clears
		/// acg.
		/// </summary>
		internal void RecalculateInfo()
		{
			this.acg = true;
			base.Invalidate();
		}

		/// <summary>
		/// Rebuilds abs only when yw is set and aex is clear. The root Row wraps aai, so
		/// CalculateRows always has a non-null parent. When ach is set, abs is left empty. acf is
		/// set and a repaint requested in every case.
		/// </summary>
		internal void CalculateCanvas()
		{
			if (this.yw && !this.aex)
			{
				if (this.abs != null)
				{
					this.abs.Clear();
				}
				if (!this.ach && this.aai != null)
				{
					Janus.Windows.TimeLine.Internal.Row parentRow = new Janus.Windows.TimeLine.Internal.Row(RowType.SourceRow, this.aai, null);
					Graphics g = this.CreateGraphics();
					this.CalculateRows(g, this.aai.Rows, parentRow);
					this.UpdateRows();
					g.Dispose();
					g = null;
				}
				this.acg = false;
			}
			this.acf = true;
			base.Invalidate();
		}

		/// <summary>
		/// Setting ach makes CalculateCanvas skip rebuilding rows from aai.
		/// </summary>
		internal void RecalculateCollection()
		{
			this.ach = true;
			this.InvalidateScroll();
		}

		/// <summary>
		/// Mirrors field edits into the columns of aas, but only when a data member is set and aas
		/// exists. Change edits are ignored.
		/// </summary>
		internal void UpdateTimescale(TimeLineField field, EditType action)
		{
			if (this.HasDataMember && this.aas != null)
			{
				EditType e = action;
				if (e != EditType.Change)
				{
					switch (e)
					{
					case EditType.Add:
						this.aas.Columns.Add(field.DataMember, field.Type);
						break;
					case EditType.Remove:
						this.aas.Columns.Remove(field.DataMember);
						break;
					case EditType.Clear:
						this.ClearDataTable();
						break;
					}
				}
			}
		}

		/// <summary>
		/// Clearing aci turns off tier validation, so several tier settings can be changed in any
		/// order. The snapshot taken here is what ResumeTimescaleValidation restores on failure, so
		/// the two calls must be paired.
		/// </summary>
		public void SuspendTimescaleValidation()
		{
			this.aci = false;
			this.StoreOldTimescaleInfo();
		}

		/// <summary>
		/// Turns validation back on and checks the tiers. If they are invalid, the snapshot is
		/// restored before ArgumentException is thrown; if they are valid, the layout is refreshed.
		/// </summary>
		public void ResumeTimescaleValidation()
		{
			this.aci = true;
			if (!this.ValidTiersValues(this.aee))
			{
				this.RestoreOldTimescaleInfo();
                throw new ArgumentException(Strings.ImpossibleToChangeTimescaleValues);
			}
			this.ClearOldTimescaleInfo();
		}

		/// <summary>
		/// Saves aee into acj and asks each of aeb, aec and aed to store its own state.
		/// </summary>
		private void StoreOldTimescaleInfo()
		{
			this.acj = this.aee;
			this.aeb.StoreOldTimescaleInfo();
			this.aec.StoreOldTimescaleInfo();
			this.aed.StoreOldTimescaleInfo();
		}

		private void RestoreOldTimescaleInfo()
		{
			this.aee = this.acj;
			this.aeb.RestoreOldTimescaleInfo();
			this.aec.RestoreOldTimescaleInfo();
			this.aed.RestoreOldTimescaleInfo();
		}

		/// <summary>
		/// Setting ack and invalidating the scroll state make the tiers be measured again.
		/// </summary>
		internal void ClearOldTimescaleInfo()
		{
			this.ack = true;
			this.InvalidateScroll();
		}

		/// <summary>
		/// Returns true without checking while aci is clear or aex is set, and for a single tier.
		/// Two tiers compare BottomTier with MiddleTier; three tiers also compare MiddleTier with
		/// TopTier. Any failed pair returns false.
		/// </summary>
		internal bool ValidTiersValues(TimescaleTiers currentMode)
		{
			if (this.aci && !this.aex)
			{
				if (this.TimescaleTiers != TimescaleTiers.OneTier)
				{
					if (this.ValidTiersValues(this.BottomTier, this.MiddleTier))
					{
						if (this.TimescaleTiers == TimescaleTiers.ThreeTiers)
						{
							if (this.ValidTiersValues(this.MiddleTier, this.TopTier))
							{
								return true;
							}
							return false;
						}
					}
					else
					{
						return false;
					}
				}
			}
			return true;
		}
	}

}
