using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Data;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Drawing.Imaging;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using System.Windows.Forms.ComponentModel;
using System.Windows.Forms.Design;
using Janus.Windows.Common;
using Janus.Windows.Common.Layouts;
using Janus.Windows.TimeLine.Design;
using Janus.Windows.TimeLine.Internal;

namespace Janus.Windows.TimeLine
{
	public partial class TimeLine
	{
		/// <summary>
		/// Determines the TimeLineItem object corresponding to a specific DataRow.
		/// </summary>
		/// <param name="dataRow">The data row the TimeLineItem object is attached to.</param>
		/// <returns>Null (Nothing in Visual Basic) if no TimeLineItem can be found.</returns>
		/// <remarks>Gets the item that is represented by the specified dataRow.</remarks>
		public TimeLineItem GetItem(object dataRow)
		{
			if (this.aar)
			{
				throw new InvalidOperationException();
			}
			if (dataRow == null)
			{
				return null;
			}
			foreach (TimeLineItem item in this.abe)
			{
				object dataRow2 = item.DataRow;
				if (dataRow2 is DataRowView)
				{
					if (dataRow2.Equals(dataRow))
					{
						return item;
					}
					if (((DataRowView)dataRow2).Row.Equals(dataRow))
					{
						return item;
					}
				}
				else if (dataRow.Equals(dataRow2))
				{
					return item;
				}
			}
			return null;
		}

		/// <summary>
		/// Bindable range of dates used to Filter the displayed items in the TimeLine
		/// </summary>
		/// <remarks>Determines the selected range in the TimeLIne when the control is bound to a data source</remarks>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public DateRange SelectedRange
		{
			get
			{
				return this.ado;
			}
			set
			{
				if (this.ado.Start == value.Start)
				{
					if (this.ado.End == value.End)
					{
						return;
					}
				}
				this.ado = value;
				this.SetFocusZone(FocusZone.BottomTierScale);
				base.Invalidate(this.BottomTier.GetBounds());
			}
		}

		private int GetSelectedRangeStep(bool previous)
		{
			return this.GetIntervalSeconds(this.ado.Start, previous);
		}

		private int GetIntervalSeconds(DateTime dateTime, bool previous)
		{
			if (this.afg == FocusZone.TopTierScale || this.afg == FocusZone.MiddleTierScale)
			{
				TimeLineInterval timeLineInterval = this.TopTier.Interval;
				if (this.afg == FocusZone.MiddleTierScale)
				{
					timeLineInterval = this.MiddleTier.Interval;
				}
				switch (timeLineInterval)
				{
					case TimeLineInterval.Year:
						if (previous)
						{
							return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInYear(dateTime.Year - 1) * 24 * 60 * 60;
						}
						return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInYear(dateTime.Year) * 24 * 60 * 60;
					case TimeLineInterval.Month:
						if (previous)
						{
							if (dateTime.Month == 1)
							{
								return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInMonth(dateTime.Year - 1, dateTime.Month) * 24 * 60 * 60;
							}
							return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInMonth(dateTime.Year, dateTime.Month - 1) * 24 * 60 * 60;
						}
						return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInMonth(dateTime.Year, dateTime.Month) * 24 * 60 * 60;
					case TimeLineInterval.Week:
						return 7 * 24 * 60 * 60;
					case TimeLineInterval.Day:
						return 24 * 60 * 60;
					case TimeLineInterval.Hour:
						return 60 * 60;
					case TimeLineInterval.Minute:
						return 60;
					default:
						return 1;
				}
			}
			return this.GetBottomTierSeconds(dateTime, previous);
		}

		private int GetBottomTierSeconds(DateTime dateTime, bool previous)
		{
			if (this.BottomTier.Interval == TimeLineInterval.Year)
			{
				if (previous)
				{
					return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInYear(dateTime.Year - 1) * 24 * 60 * 60 * this.BottomTier.Count;
				}
				return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInYear(dateTime.Year) * 24 * 60 * 60 * this.BottomTier.Count;
			}
			else if (this.BottomTier.Interval == TimeLineInterval.Month)
			{
				if (previous)
				{
					if (dateTime.Month == 1)
					{
						return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInMonth(dateTime.Year - 1, 12) * 24 * 60 * 60 * this.BottomTier.Count;
					}
					return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInMonth(dateTime.Year, dateTime.Month - 1) * 24 * 60 * 60 * this.BottomTier.Count;
				}
				return DateTimeFormatInfo.CurrentInfo.Calendar.GetDaysInMonth(dateTime.Year, dateTime.Month) * 24 * 60 * 60 * this.BottomTier.Count;
			}
			else
			{
				return this.acl;
			}
		}

		private int SelectedRangeSeconds
		{
			get
			{
				if (this.ado.Start != DateTime.MinValue)
				{
					return (int)this.ado.End.Subtract(this.ado.Start).TotalSeconds;
				}
				return 0;
			}
		}

		internal void SelectGroupRow(TimeLineRowInfo rowInfo)
		{
			TimeLineGroupRow selectedGroupRow = this.abf.FindGroupRow(rowInfo.GetGroupInfo().GetValue());
			if (this.aca && (Control.ModifierKeys == Keys.Shift || Control.ModifierKeys == Keys.Control))
			{
				if (selectedGroupRow != null)
				{
					this.UnselectObject(selectedGroupRow);
				}
				else
				{
					TimeLineGroupRow[] filteredGroups = this.aao;
					foreach (TimeLineGroupRow groupRow in filteredGroups)
					{
						if (groupRow.Group.Index == rowInfo.GetGroupIndex() && TimeLineUtility.Compare(groupRow.Value, rowInfo.GetGroupInfo().GetValue(), null, true) == 0)
						{
							groupRow.SetRowInfo(rowInfo);
							this.SelectObject(groupRow);
						}
					}
				}
			}
			else if (selectedGroupRow == null || !rowInfo.IsSelected() || this.abf.Count != 1)
			{
				if (this.abf != null)
				{
					this.abf.Clear();
				}
				TimeLineGroupRow[] filteredGroups = this.aao;
				foreach (TimeLineGroupRow groupRow in filteredGroups)
				{
					if (groupRow.Group.Index == rowInfo.GetGroupIndex() && TimeLineUtility.Compare(groupRow.Value, rowInfo.GetGroupInfo().GetValue(), null, true) == 0)
					{
						groupRow.SetRowInfo(rowInfo);
						this.SelectObject(groupRow);
					}
				}
			}
			else
			{
				return;
			}
			base.Invalidate();
		}

		internal void SelectItem(TimeLineItem item)
		{
			if (this.aca && (Control.ModifierKeys == Keys.Shift || Control.ModifierKeys == Keys.Control))
			{
				item.Selected = !item.Selected;
			}
			else if (item.WasSelected && this.abf.Count == 1)
			{
				if (this.AllowEdit)
				{
					this.SetEditItem(item);
				}
			}
			else
			{
				if (this.abf != null)
				{
					this.abf.Clear();
				}
				this.SelectObject(item);
			}
			base.Invalidate();
		}

		/// <summary>
		/// Raises the <see cref="E:System.Windows.Forms.Control.DoubleClick"></see> event.
		/// </summary>
		/// <param name="e">An <see cref="T:System.EventArgs"></see> that contains the event data.</param>
		protected override void OnDoubleClick(EventArgs e)
		{
			if (this.GetEditItem() != null)
			{
				this.SetEditItem(null);
			}
			Point pt = base.PointToClient(Cursor.Position);
			TimeLineRowInfo rowInfo = this.GetRowAt(pt.X, pt.Y);
			if (rowInfo != null && (rowInfo.GetRowType() == RowType.Group || rowInfo.GetFilterRow() != null) && !rowInfo.GetExpandBounds().Contains(pt.X, pt.Y))
			{
				if (rowInfo.GetFilterRow() != null)
				{
					if (this.AllowExpandRowHeader)
					{
						int left = base.ClientRectangle.Left + this.aek * rowInfo.GetLevel();
						if (pt.X > left && pt.X < left + this.RowHeaderWidth)
						{
							rowInfo.GetFilterRow().GetGroup().SetExpanded(!rowInfo.GetFilterRow().GetGroup().IsExpanded());
							this.RefreshFilterRows();
						}
					}
				}
				else
				{
					rowInfo.GetGroupRow().SetExpanded(!rowInfo.IsExpanded());
					this.UpdateRows();
					this.UpdateScrollBars();
					base.Invalidate();
				}
			}
			base.OnDoubleClick(e);
		}

		/// <summary>
		/// Determines whether groups are collapsed or expanded.
		/// </summary>
		/// <remarks>
		/// The state of the groups in a control.
		/// </remarks>
		/// <exception cref="T:System.ArgumentException">Usage: The specified value is not valid. Probable cause: The value must be one of the defined GroupMode enumeration values.</exception>
		[CategoryAttribute("Groups & Filter")]
		[DescriptionAttribute("Determines whether groups are collapsed or expanded.")]
		[DefaultValueAttribute(GroupMode.Expanded)]
		public GroupMode GroupMode
		{
			get
			{
				return this.adq;
			}
			set
			{
				if (!Enum.IsDefined(typeof(GroupMode), value))
				{
					throw new InvalidEnumArgumentException();
				}
				if (value == GroupMode.Default)
				{
					value = GroupMode.Expanded;
				}
				if (this.adq != value)
				{
					this.adq = value;
					this.ApplyGroupMode();
				}
			}
		}

		/// <summary>
		/// The background color for the object.
		/// </summary>
		/// <remarks>
		/// Gets or sets the background color for the control.
		/// </remarks>
		[DescriptionAttribute("The background color for the TimeLine control.")]
		public Color BackColor
		{
			get
			{
				return base.BackColor;
			}
			set
			{
				base.BackColor = value;
			}
		}

		/// <summary>
		/// The cursor that is displayed when the mouse pointer is over the control.
		/// </summary>
		/// <remarks>Gets or sets the cursor that is displayed when the mouse pointer is over the control.</remarks>
		public override Cursor Cursor
		{
			get
			{
				if (this.ada && this.acx != ItemDragType.None)
				{
					return Cursors.SizeWE;
				}
				if (this.yk != AllowItemDrag.None)
				{
					Point pt = base.PointToClient(Cursor.Position);
					TimeLineItem itemAt = this.GetItemAt(pt.X, pt.Y);
					if (itemAt != null)
					{
						Rectangle bounds = itemAt.GetBounds();
						if (bounds.Width < 10)
						{
							bounds.Width = 10;
						}
						if (bounds.Contains(pt.X, pt.Y) && (this.yk & AllowItemDrag.Resize) == AllowItemDrag.Resize)
						{
							if (pt.X >= bounds.Right - 5)
							{
								return Cursors.SizeWE;
							}
							if (pt.X <= bounds.X + 5)
							{
								return Cursors.SizeWE;
							}
						}
						if ((this.yk & AllowItemDrag.Move) == AllowItemDrag.Move)
						{
							return Cursors.SizeAll;
						}
					}
				}
				return base.Cursor;
			}
			set
			{
				base.Cursor = value;
			}
		}

		/// <summary>
		/// Determines whether to persist the BackColor property. This member supports the .NET Framework infrastructure and is not intended to be used directly from your code.
		/// </summary>
		/// <returns>true if the BackColor property should be persisted; otherwise, false.</returns>
		public bool ShouldSerializeBackColor()
		{
			return !this.BackColor.Equals(SystemColors.Window);
		}

		/// <summary>
		/// Resets the BackColor property to its default value.
		/// </summary>
		public void ResetBackColor()
		{
			this.BackColor = SystemColors.Window;
		}

		/// <summary>
		/// Determines how the Background image of an object is drawn.
		/// </summary>
		/// <remarks>
		/// Sets or gets a value specifying how the background image is drawn in the TimeLine control.
		/// </remarks>
		/// <exception cref="T:System.ArgumentException">Usage: The specified value is not valid. Probable cause: The value must be one of the defined BackgroundImageDrawMode enumeration values.</exception>
		/// <exception cref="T:System.InvalidOperationException">Usage: Try again after the Background image is set.</exception>
		[CategoryAttribute("Appearance")]
		[DescriptionAttribute("Specifies how the background image of the TimeLine is drawn")]
		[DefaultValueAttribute(BackgroundImageDrawMode.Stretch)]
		public BackgroundImageDrawMode BackgroundImageDrawMode
		{
			get
			{
				return this.adr;
			}
			set
			{
				if (!Enum.IsDefined(typeof(BackgroundImageDrawMode), value))
				{
					throw new InvalidEnumArgumentException();
				}
				if (value == BackgroundImageDrawMode.Empty)
				{
					throw new InvalidOperationException();
				}
				if (value != this.adr)
				{
					this.adr = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// Countains the starting time of the working day.
		/// </summary>
		/// <remarks>
		/// Sets the starting time of the working day.
		/// </remarks>
        [CategoryAttribute("Working Time")]
        [LocalizableAttribute(true)]
        [DescriptionAttribute("Indicates the start time of the day for the working hours.")]
		public TimeSpan WorkStartTime
		{
			get
			{
				return this.ads;
			}
			set
			{
				if (this.ads != value)
				{
					this.ads = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// Determines whether WorkStartTime differs from its default value.
		/// </summary>
		public bool ShouldSerializeWorkStartTime()
		{
			return !this.ads.Equals(new TimeSpan(8, 0, 0));
		}

		/// <summary>
		/// Resets WorkStartTime to its default value.
		/// </summary>
		public void ResetWorkStartTime()
		{
			this.WorkStartTime = new TimeSpan(8, 0, 0);
		}

		/// <summary>
		/// Countains the ending time of the working day.
		/// </summary>
		/// <remarks>
		/// Sets the ending time of the working day.
		/// </remarks>
		[CategoryAttribute("Working Time")]
		[LocalizableAttribute(true)]
		[DescriptionAttribute("Indicates the end time of the day for the working hours.")]
		public TimeSpan WorkEndTime
		{
			get
			{
				return this.adt;
			}
			set
			{
				if (this.adt != value)
				{
					this.adt = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// Determines whether WorkEndTime differs from its default value.
		/// </summary>
		public bool ShouldSerializeWorkEndTime()
		{
			return !this.adt.Equals(new TimeSpan(17, 0, 0));
		}

		/// <summary>
		/// Resets WorkEndTime to its default value.
		/// </summary>
		public void ResetWorkEndTime()
		{
			this.WorkEndTime = new TimeSpan(17, 0, 0);
		}

		/// <summary>
		/// Determines the working days of the week
		/// </summary>
		/// <remarks>
		/// Gets or sets the days of the week which are considered Working Days.
		/// </remarks>
		/// <exception cref="T:System.ArgumentException">Usage: The specified value is not valid. Probable cause: At least one working day must be specified.</exception>
		[CategoryAttribute("Working Time")]
		[LocalizableAttribute(true)]
		[DefaultValueAttribute(DayOfWeek.Monday | DayOfWeek.Tuesday | DayOfWeek.Wednesday | DayOfWeek.Thursday | DayOfWeek.Friday)]
		[TypeConverterAttribute(typeof(FlagsEnumConverter))]
		[EditorAttribute(typeof(FlagsEnumEditor), typeof(UITypeEditor))]
		[DescriptionAttribute("Indicates the working days of the week")]
		public DayOfWeek WorkWeek
		{
			get
			{
				return this.adu;
			}
			set
			{
				if (this.adu != value)
				{
					if (value == DayOfWeek.None)
					{
						throw new ArgumentException();
					}
					this.adu = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// The TimeLineFormatStyle used to determine the appearance of the selected items.
		/// </summary>
		/// <remarks>
		/// Gets the TimeLineFormatStyle object associated with the selected TimeLineItem objects in the TimeLine.
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverterAttribute(typeof(ExpandableObjectConverter))]
		[DescriptionAttribute("The TimeLineFormatStyle object used to draw the selected items in the TimeLine.")]
		[CategoryAttribute("Appearance")]
		public TimeLineFormatStyle SelectedFormatStyle
		{
			get
			{
				return this.adv;
			}
		}

		/// <summary>
		/// Determines whether to persist the SelectedFormatStyle property. This member supports the .NET Framework infrastructure and is not intended to be used directly from your code.
		/// </summary>
		/// <returns>true if the SelectedFormatStyle property should be persisted; otherwise, false.</returns>
		public bool ShouldSerializeSelectedFormatStyle()
		{
			return this.adv.ShouldSerialize();
		}

		/// <summary>
		/// Resets the SelectedFormatStyle property to its default value.
		/// </summary>
		public void ResetSelectedFormatStyle()
		{
			if (this.adv.ShouldSerialize())
			{
				this.adv.Reset();
				base.Invalidate();
			}
		}

		/// <summary>
		/// Determines the way the selected item in the control is highlighted when the control loses focus
		/// </summary>
		/// <remarks>Gets or sets how the items are selected in the TimeLine when the control does not have the focus.</remarks>
		[DefaultValueAttribute(HideSelection.HighlightInactive)]
		[CategoryAttribute("Appearance")]
		[DescriptionAttribute("Indicates the way the selected item in the control is highlighted when the control loses focus")]
		public HideSelection HideSelection
		{
			get
			{
				return this.adw;
			}
			set
			{
				if (this.adw != value)
				{
					this.adw = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// The TimeLineFormatStyle used to determine the appearance of the selected items when the control does not have the focus.
		/// </summary>
		/// <remarks>
		/// Gets the TimeLineFormatStyle object that will be applied to the selected items in the TimeLine when the TimeLine does not have the focus.
		/// </remarks>
		[CategoryAttribute("Appearance")]
		[DescriptionAttribute("The TimeLineFormatStyle object used to draw the selected items in the TimeLine when the control does not have the focus.")]
		[TypeConverterAttribute(typeof(ExpandableObjectConverter))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public TimeLineFormatStyle SelectedInactiveFormatStyle
		{
			get
			{
				return this.adx;
			}
		}

		/// <summary>
		/// Determines whether to persist the SelectedInactiveFormatStyle property. This member supports the .NET Framework infrastructure and is not intended to be used directly from your code.
		/// </summary>
		/// <returns>true if the SelectedInactiveFormatStyle property should be persisted; otherwise, false.</returns>
		public bool ShouldSerializeSelectedInactiveFormatStyle()
		{
			return this.adx.ShouldSerialize();
		}

		/// <summary>
		/// Resets the SelectedInactiveFormatStyle property to its default value.
		/// </summary>
		public void ResetSelectedInactiveFormatStyle()
		{
			if (this.adx.ShouldSerialize())
			{
				this.adx.Reset();
				base.Invalidate();
			}
		}

		/// <summary>
		/// The TimeLineFormatStyle used to determine the appearance of the item objects.
		/// </summary>
		/// <remarks>Gets the TimeLineFormatStyle aplied to the items in the TimeLine</remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverterAttribute(typeof(ExpandableObjectConverter))]
		[CategoryAttribute("Appearance")]
		[DescriptionAttribute("The TimeLineFormatStyle object used to draw the items objects in the TimeLine control.")]
		public TimeLineFormatStyle ItemsFormatStyle
		{
			get
			{
				return this.ady;
			}
		}

		/// <summary>
		/// The TimeLineFormatStyle object to be applied to the background of the control.
		/// </summary>
		/// <remarks>
		/// Gets the TimeLineFormatStyle object applied to the background of the TimeLine.
		/// </remarks>
		[TypeConverterAttribute(typeof(ExpandableObjectConverter))]
		[DescriptionAttribute("The TimeLineFormatStyle object used to draw the background of the TimeLine control.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[CategoryAttribute("Appearance")]
		public TimeLineFormatStyle BackgroundFormatStyle
		{
			get
			{
				return this.adz;
			}
		}

		/// <summary>
		/// The TimeLineFormatStyle object to be applied to the working time when the TimeLine is showing bottom tier scale with hours (and minutes if it is drawn).
		/// </summary>
		/// <remarks>
		/// Gets the TimeLineFormatStyle object applied to the working time hours in the TimeLine.
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverterAttribute(typeof(ExpandableObjectConverter))]
		[CategoryAttribute("Working Time")]
		[DescriptionAttribute("The TimeLineFormatStyle object used to draw the background of the working time in the TimeLine control.")]
		public TimeLineFormatStyle WorkingTimeFormatStyle
		{
			get
			{
				return this.aea;
			}
		}

		/// <summary>
		/// Determines whether to persist the ItemsFormatStyle property. This member supports the .NET Framework infrastructure and is not intended to be used directly from your code.
		/// </summary>
		/// <returns>true if the ItemsFormatStyle property should be persisted; otherwise, false.</returns>
		public bool ShouldSerializeItemsFormatStyle()
		{
			return this.ady.ShouldSerialize();
		}

		/// <summary>
		/// Resets the ItemsFormatStyle property to its default value.
		/// </summary>
		public void ResetItemsFormatStyle()
		{
			if (this.ady.ShouldSerialize())
			{
				this.ady.Reset();
				base.Invalidate();
			}
		}

		/// <summary>
		/// The timescale object that represents the TopTier scale in the TimeLine.
		/// </summary>
		/// <remarks>Gets the configuration of the top tier scaling.</remarks>
		[DescriptionAttribute("The TimeScale object containing the properties for the top tier in the TimeLine control.")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [CategoryAttribute("TimeLine Items")]
		public Timescale TopTier
		{
			get
			{
				return this.aeb;
			}
		}

		/// <summary>
		/// The timescale object that represents the MiddleTier scale in the TimeLine.
		/// </summary>
		/// <remarks>Gets the configuration of the middle tier scaling.</remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DescriptionAttribute("The TimeScale object containing the properties for the middle tier in the TimeLine control.")]
		[CategoryAttribute("Timescale")]
		public Timescale MiddleTier
		{
			get
			{
				return this.aec;
			}
		}

		/// <summary>
		/// The timescale object that represents the BottomTier scale in the TimeLine.
		/// </summary>
		/// <remarks>Gets the configuration of the bottom tier scaling.</remarks>
		[CategoryAttribute("Timescale")]
		[DescriptionAttribute("The TimeScale object containing the properties for the bottom tier in the TimeLine control.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Timescale BottomTier
		{
			get
			{
				return this.aed;
			}
		}

		/// <summary>
		/// The number of tiers in the timesclae of the schedule.
		/// </summary>
		/// <remarks>
		/// Determines the number of tiers in the TimeLine control.
		/// </remarks>
		/// <exception cref="T:System.ArgumentException">Usage: The specified value is not valid.</exception>
		[DescriptionAttribute("Determines how many timescale tiers will be displayed in the TimeLine control.")]
		[CategoryAttribute("Timescale")]
		[DefaultValueAttribute(TimescaleTiers.TwoTiers)]
		public TimescaleTiers TimescaleTiers
		{
			get
			{
				return this.aee;
			}
			set
			{
				if (this.aee != value)
				{
					if (!this.IsValidTimescaleTiers(value))
					{
						throw new ArgumentException();
					}
					this.aee = value;
					this.RecalculateTimescale();
				}
			}
		}

		/// <summary>
		/// Represents the format style of the bottom tier scale.
		/// </summary>
		/// <remarks>Gets the TimeLineFormatStyle object applied to the timescale tier under the TopTier Timescale.</remarks>
		[CategoryAttribute("Appearance")]
		[DescriptionAttribute("The TimeLineFormatStyle object used to draw the bottom tier scale of the TimeLine control.")]
		[TypeConverterAttribute(typeof(ExpandableObjectConverter))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public TimeLineFormatStyle LowerScaleTierFormatStyle
		{
			get
			{
				return this.aef;
			}
		}

		/// <summary>
		/// Represents the format style of the top and middle tier scales.
		/// </summary>
		/// <remarks>Gets the TimeLineFormatStyle object applied to the top and middle tier scales of the TimeLine.</remarks>
		[DescriptionAttribute("The TimeLineFormatStyle object used to draw the top and middle tiers tier scale of the TimeLine control.")]
		[CategoryAttribute("Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverterAttribute(typeof(ExpandableObjectConverter))]
		public TimeLineFormatStyle UpperScaleTiersFormatStyle
		{
			get
			{
				return this.aeg;
			}
		}

		/// <summary>
		/// Determines whether LowerScaleTierFormatStyle differs from its default.
		/// </summary>
		/// <returns>true if LowerScaleTierFormatStyle has been changed; otherwise false.</returns>
		public bool ShouldSerializeLowerScaleTierFormatStyle()
		{
			return this.aef.ShouldSerialize();
		}

		/// <summary>
		/// Resets LowerScaleTierFormatStyle to its default.
		/// </summary>
		public void ResetLowerScaleTierFormatStyle()
		{
            if (this.aef.ShouldSerialize())
            {
                this.aef.Reset();
            }
		}

		/// <summary>
		/// Determines whether UpperScaleTiersFormatStyle differs from its default.
		/// </summary>
		/// <returns>true if UpperScaleTiersFormatStyle has been changed; otherwise false.</returns>
		public bool ShouldSerializeUpperScaleTiersFormatStyle()
		{
			return this.aeg.ShouldSerialize();
		}

		/// <summary>
		/// Resets UpperScaleTiersFormatStyle to its default.
		/// </summary>
		public void ResetUpperScaleTiersFormatStyle()
		{
			if (this.aeg.ShouldSerialize())
			{
				this.aeg.Reset();
			}
		}

		/// <summary>
		/// The TimeLineFormatStyle used to draw the items duration lines.
		/// </summary>
		/// <remarks>Gets the TimeLineFormatStyle object applied to the item bars in the TimeLine.</remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[CategoryAttribute("Appearance")]
		[DescriptionAttribute("The TimeLineFormatStyle object that will be applied to the duration bar of the items.")]
		public TimeLineFormatStyle ItemsBarFormatStyle
		{
			get
			{
				return this.aeh;
			}
		}

		/// <summary>
		/// Determines whether to persist the ItemsBarFormatStyle property. This member supports the .NET Framework infrastructure and is not intended to be used directly from your code.
		/// </summary>
		/// <returns>true if the ItemsBarFormatStyle property should be persisted; otherwise, false.</returns>
		public bool ShouldSerializeItemsBarFormatStyle()
		{
			return this.aeh.ShouldSerialize();
		}

		/// <summary>
		/// Resets the ItemsBarFormatStyle property to its default value.
		/// </summary>
		public void ResetItemsBarFormatStyle()
		{
			if (this.aeh.ShouldSerialize())
			{
				this.aeh.Reset();
				base.Invalidate();
			}
		}

		/// <summary>
		/// The TimeLineFormatStyle object used to draw the row headers.
		/// </summary>
		/// <remarks>Gets the TimeLineFormatStyle aplied to the Row Header of the TimeLine.</remarks>
		[DescriptionAttribute("The TimeLineFormatStyle object used to draw the row headers.")]
		[TypeConverterAttribute(typeof(ExpandableObjectConverter))]
		[CategoryAttribute("Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public TimeLineFormatStyle RowHeadersFormatStyle
		{
			get
			{
				return this.aei;
			}
		}

		/// <summary>
		/// Determines the format settings of the group header rows.
		/// </summary>
		/// <remarks>Gets the TimeLineFormatStyle object applied to the group headers in the TimeLine.</remarks>
		[CategoryAttribute("Appearance")]
		[DescriptionAttribute("Format setting used to draw group header rows.")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public TimeLineFormatStyle GroupRowsFormatStyle
		{
			get
			{
				return this.aej;
			}
		}

		/// <summary>
		/// Determines whether to persist the GroupRowsFormatStyle property. This member supports the .NET Framework infrastructure and is not intended to be used directly from your code.
		/// </summary>
		/// <returns>true if the GroupRowsFormatStyle property should be persisted; otherwise, false.</returns>
		public bool ShouldSerializeGroupRowsFormatStyle()
		{
			return this.aej.ShouldSerialize();
		}

		/// <summary>
		/// Resets the GroupRowsFormatStyle property to its default value.
		/// </summary>
		public void ResetGroupRowsFormatStyle()
		{
			if (this.ShouldSerializeGroupRowsFormatStyle())
			{
				this.aej.Reset();
				base.Invalidate();
			}
		}

		/// <summary>
		/// The distance in pixels between grouping levels.
		/// </summary>
		/// <remarks>Gets or sets the number of pixels each child group should be indented in the group column. </remarks>
		[CategoryAttribute("Groups & Filter")]
		[DefaultValueAttribute(20)]
		[DescriptionAttribute("The distance, in pixels, to indent group levels.")]
		public int GroupIndent
		{
			get
			{
				return this.aek;
			}
			set
			{
				if (this.aek != value)
				{
					if (value < 14)
					{
						throw new ArgumentOutOfRangeException();
					}
					this.aek = value;
					base.Invalidate();
				}
			}
		}

		internal bool IsThemedAreaEnabled(ThemedArea themedArea)
		{
			return this.acm && (this.ThemedAreas & themedArea) != 0;
		}

		/// <summary>
		/// Determines the appearance of the headers in the TimeLine
		/// </summary>
		/// <remarks>Gets or sets the appearance of the headers areas</remarks>
		/// <exception cref="T:System.ArgumentException">Usage: The specified value is not valid. Probable cause: The value must be one of the defined Appearance enumeration values.</exception>
		[DescriptionAttribute("Determines the appearance of the headers in the TimeLine")]
		[DefaultValueAttribute(Appearance.Light3D)]
		[CategoryAttribute("Appearance")]
		public Appearance HeaderAppearance
		{
			get
			{
				return this.ael;
			}
			set
			{
				if (!Enum.IsDefined(typeof(Appearance), value))
				{
					throw new InvalidEnumArgumentException();
				}
				if (this.ael != value)
				{
					this.ael = value;
					base.Invalidate();
				}
			}
		}

		/// <summary>
		/// The style of the line drawn around the items objects.
		/// </summary>
		/// <remarks>Gets or sets the line style used to define the contour of the TimeLineItem objects.</remarks>
		/// <exception cref="T:System.ArgumentException">Usage: The specified value is not valid. Probable cause: The value must be one of the defined ItemsLineStyle enumeration values.</exception>
		[DefaultValueAttribute(ItemsLineStyle.None)]
		[CategoryAttribute("TimeLine Items")]
		[DescriptionAttribute("Specifies the border style for the TimeLineItem objects.")]
		public ItemsLineStyle ItemsLineStyle
		{
			get
			{
				return this.aem;
			}
			set
			{
				if (!Enum.IsDefined(typeof(ItemsLineStyle), value))
				{
					throw new InvalidEnumArgumentException();
				}
				if (this.aem != value)
				{
					this.aem = value;
					base.Invalidate();
				}
			}
		}

		private void DrawItems(Graphics graphics, StringFormat stringFormat, Rectangle clipRectangle)
		{
			stringFormat.LineAlignment = StringAlignment.Far;
			TimeLineFormatStyle formatStyleItems = new TimeLineFormatStyle(this.ItemsFormatStyle, this.GetDefaultFont(), this.GetContentFont(), this.GetActiveForeColor());
			TimeLineFormatStyle formatStyleItemsBar = new TimeLineFormatStyle(this.ItemsBarFormatStyle, this.GetDefaultFont(), this.GetContentFont(), this.GetActiveForeColor());
			Rectangle clientRectangle = base.ClientRectangle;
			int left = this.GetContentLeft(clientRectangle.Left);
			foreach (TimeLineItem timeLineItem in this.abv)
			{
				if (timeLineItem.IsVisible())
				{
					Rectangle rectangle = Rectangle.Intersect(clipRectangle, TimeLineUtility.ToRectangle(timeLineItem.DisplayBounds));
					if (!rectangle.IsEmpty)
					{
						int imageIndex = -1;
						TimeLineFormatStyle itemStyle = formatStyleItems;
						TimeLineFormatStyle barStyle = formatStyleItemsBar;
						if (timeLineItem.FormatStyle != null && !timeLineItem.FormatStyle.IsEmpty())
						{
							itemStyle = itemStyle.Merge(timeLineItem.FormatStyle);
						}
						if (timeLineItem.ItemBarFomatStyle != null && !timeLineItem.ItemBarFomatStyle.IsEmpty())
						{
							barStyle = barStyle.Merge(timeLineItem.ItemBarFomatStyle);
						}
						TimeLineFormatStyle mergedItemStyle = itemStyle;
						TimeLineFormatStyle mergedBarStyle = barStyle;
						foreach (TimeLineFormatCondition timeLineFormatCondition in this.aep)
						{
							if (timeLineFormatCondition.Enabled && timeLineFormatCondition.Matches(timeLineItem))
							{
								if (timeLineFormatCondition.ImageIndex != -1)
								{
									imageIndex = timeLineFormatCondition.ImageIndex;
								}
								if (timeLineFormatCondition.AllowMerge)
								{
									mergedItemStyle = mergedItemStyle.Merge(timeLineFormatCondition.FormatStyle);
									mergedBarStyle = mergedBarStyle.Merge(timeLineFormatCondition.ItemsBarFormatStyle);
								}
								else
								{
									mergedItemStyle = itemStyle.Merge(timeLineFormatCondition.FormatStyle);
									mergedBarStyle = barStyle.Merge(timeLineFormatCondition.ItemsBarFormatStyle);
								}
							}
						}
						itemStyle = mergedItemStyle;
						barStyle = mergedBarStyle;
						if (timeLineItem.ImageIndex != -1)
						{
							imageIndex = timeLineItem.ImageIndex;
						}
						this.DrawItem(graphics, stringFormat, timeLineItem, imageIndex, left, itemStyle, barStyle, clipRectangle);
						itemStyle.ReleaseResources();
						barStyle.ReleaseResources();
					}
				}
			}
			if (this.acw != null && this.acw.Count > 0)
			{
				foreach (TimeLineItem timeLineItem in this.acw)
				{
					Rectangle rectangle2 = Rectangle.Intersect(clipRectangle, TimeLineUtility.ToRectangle(timeLineItem.DisplayBounds));
					if (!rectangle2.IsEmpty)
					{
						TimeLineFormatStyle itemStyle = formatStyleItems;
						TimeLineFormatStyle barStyle = formatStyleItemsBar;
						TimeLineFormatStyle mergedItemStyle = itemStyle;
						TimeLineFormatStyle mergedBarStyle = barStyle;
						int imageIndex2 = -1;
						foreach (TimeLineFormatCondition timeLineFormatCondition2 in this.aep)
						{
							if (timeLineFormatCondition2.Enabled && timeLineFormatCondition2.Matches(timeLineItem))
							{
								if (timeLineFormatCondition2.ImageIndex != -1)
								{
									imageIndex2 = timeLineFormatCondition2.ImageIndex;
								}
								if (timeLineFormatCondition2.AllowMerge)
								{
									mergedItemStyle = mergedItemStyle.Merge(timeLineFormatCondition2.FormatStyle);
									mergedBarStyle = mergedBarStyle.Merge(timeLineFormatCondition2.ItemsBarFormatStyle);
								}
								else
								{
									mergedItemStyle = itemStyle.Merge(timeLineFormatCondition2.FormatStyle);
									mergedBarStyle = barStyle.Merge(timeLineFormatCondition2.ItemsBarFormatStyle);
								}
							}
						}
						itemStyle = mergedItemStyle;
						barStyle = mergedBarStyle;
						if (timeLineItem.FormatStyle != null && !timeLineItem.FormatStyle.IsEmpty())
						{
							itemStyle = itemStyle.Merge(timeLineItem.FormatStyle);
						}
						if (timeLineItem.ItemBarFomatStyle != null && !timeLineItem.ItemBarFomatStyle.IsEmpty())
						{
							barStyle = barStyle.Merge(timeLineItem.ItemBarFomatStyle);
						}
						if (timeLineItem.ImageIndex != -1)
						{
							imageIndex2 = timeLineItem.ImageIndex;
						}
						this.DrawItem(graphics, stringFormat, timeLineItem, imageIndex2, left, itemStyle, barStyle, clipRectangle);
						itemStyle.ReleaseResources();
						barStyle.ReleaseResources();
					}
				}
			}
			stringFormat.LineAlignment = StringAlignment.Center;
			formatStyleItems.ReleaseResources();
			formatStyleItemsBar.ReleaseResources();
		}

		private void DrawItemBar(Graphics graphics, TimeLineItem item, TimeLineFormatStyle barStyle, Rectangle clipRectangle)
		{
			Rectangle bounds = item.GetBounds();
			Brush brush = barStyle.GetBackBrush(bounds);
			if (brush != null)
			{
				graphics.FillRectangle(brush, bounds);
			}
			if (barStyle.BackgroundImage != null)
			{
				this.DrawBackgroundImage(graphics, bounds, barStyle.BackgroundImage, barStyle.BackgroundImageDrawMode, clipRectangle);
			}
		}

		internal void DrawItem(Graphics graphics, StringFormat stringFormat, TimeLineItem item, int imageIndex, int left, TimeLineFormatStyle itemStyle, TimeLineFormatStyle barStyle, Rectangle clipRectangle)
		{
			Rectangle textBounds = TimeLineUtility.ToRectangle(item.DisplayBounds);
			Rectangle imageBounds = textBounds;
			if (item.Selected)
			{
				if (!base.ContainsFocus && this.adw != HideSelection.Highlight)
				{
					if (this.adw == HideSelection.HighlightInactive)
					{
						itemStyle = itemStyle.Merge(this.adx);
					}
				}
				else
				{
					itemStyle = itemStyle.Merge(this.adv);
				}
			}
			Rectangle itemBounds = TimeLineUtility.ToRectangle(item.DisplayBounds);
			Brush brush = itemStyle.GetBackBrush(itemBounds);
			Brush brush2 = itemStyle.GetForeBrush(this.ForeColor);
			if (brush != null)
			{
				graphics.FillRectangle(brush, itemBounds);
			}
			if (itemStyle.BackgroundImage != null)
			{
				this.DrawBackgroundImage(graphics, itemBounds, itemStyle.BackgroundImage, itemStyle.BackgroundImageDrawMode, clipRectangle);
			}
			if (item.GetPercentComplete() > 0.0 && this.abx)
			{
				this.DrawItemBar(graphics, item, barStyle, clipRectangle);
			}
			Image image = this.GetItemImage(item, imageIndex);
			if (image != null)
			{
				Size size = image.Size;
				if (imageBounds.Left < left)
				{
					imageBounds.Width -= left - imageBounds.Left;
					imageBounds.X = left;
				}
				if (imageBounds.Width > size.Width)
				{
					graphics.DrawImage(image, imageBounds.X, imageBounds.Y + (imageBounds.Height - size.Height) / 2, size.Width, size.Height);
					left = left + (size.Width + 4);
					textBounds.X += size.Width + 4;
					textBounds.Width -= size.Width + 4;
				}
			}
			if (this.aby && item.HasText() && textBounds.Width > 0)
			{
				string text = this.GetItemText(item);
				if (brush2 != null)
				{
					if (textBounds.Left < left)
					{
						textBounds.Width -= left - textBounds.Left;
						textBounds.X = left;
						text = Strings.GetString("ttt") + text;
					}
					if (textBounds.Width > 0)
					{
						graphics.DrawString(text, itemStyle.GetFont(this.Font), brush2, textBounds, stringFormat);
					}
				}
			}
			Pen pen = null;
			if (this.ItemsLineStyle == ItemsLineStyle.Solid)
			{
				pen = new Pen(barStyle.BackColor);
			}
			else if (this.ItemsLineStyle == ItemsLineStyle.SmallDots)
			{
				pen = TimeLineUtility.CreateDottedPen(Color.Empty, barStyle.BackColor);
			}
			if (pen != null)
			{
				TimeLineUtility.DrawRectangle(graphics, pen, TimeLineUtility.ToRectangle(item.DisplayBounds));
				pen.Dispose();
				pen = null;
			}
		}
	}
}
