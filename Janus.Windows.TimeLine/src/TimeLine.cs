/*
 * Builds and maintains the time line's row model and its link to a bound list, all as members of
 * the partial TimeLine control. ReadItems creates one TimeLineItem per entry in ze into the full
 * collection abe and raises ItemRead for each. ApplyFilter then copies the items that pass
 * FilterConditionApplied into abd, which is what Items returns. BuildRows turns abd into a JNSX
 * tree and calls RefreshVisibleRows, which flattens abs into the visible list aap; expanding or
 * collapsing groups reruns only that last step. Changing the filter or a bound member re-runs
 * ReadItems, and item values are read and written through the property descriptors that ze
 * exposes.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Design;
using System.Globalization;
using System.Windows.Forms;
using Janus.Windows.Common;
using Janus.Windows.Common.Layouts;
using Janus.Windows.TimeLine.Design;
using Janus.Windows.TimeLine.Internal;
#pragma warning disable 1591

namespace Janus.Windows.TimeLine
{
	public partial class TimeLine : ScrollableBase, JNSAA, JNSAK, JNSAC, JNSAL, ISupportInitialize, IJanusXmlLayoutsSupport, IJanusControl, IJanusFieldOwner, ITextBoxOwner
	{
		/// <summary>
		/// Returns one TimeLineGroupRow for each group-type child of aai.a(), in child order, using
		/// the same this.a lookup for each of them.
		/// </summary>
		public TimeLineGroupRow[] GetGroupRows()
		{
			ArrayList groupRows = new ArrayList();
			// With yz empty the loop is skipped and the method returns an empty array, never null.
			if (this.yz.Count > 0)
			{
				TimeLineGroupRow groupRow = null;
				foreach (JNSX row in this.aai.a())
				{
					if (row.a() == RowType.Group)
					{
						// Rows for which this.a returns null are skipped, so the array can hold
						// fewer entries than there are group children.
						groupRow = this.a(row.b(), row.a().Index, (JNSQ)null);
						if (groupRow != null)
						{
							groupRows.Add(groupRow);
						}
					}
				}
			}
			TimeLineGroupRow[] array = new TimeLineGroupRow[groupRows.Count];
			int i = 0;
			// Copies the untyped list into a typed array; the checked block makes an index
			// overflow throw instead of wrapping.
			checked
			{
				while (i < groupRows.Count)
				{
					TimeLineGroupRow current = (TimeLineGroupRow)groupRows[i];
					array.SetValue(current, i);
					i++;
				}
				return array;
			}
		}
		/// <summary>
		/// Rebuilds the row tree from the filtered items in abd, then refreshes the visible rows;
		/// call it after Items has changed, because nothing here reads abe.
		/// </summary>
		private void BuildRows()
		{
			// Clearing aen makes RefreshVisibleRows pick the first visible row again, instead of
			// keeping a row from the old tree.
			this.aen = null;
			this.aai = new JNSX(this, RowType.SourceRow, null, true);
			JNSX itemRow = null;
			foreach (TimeLineItem item in this.abd)
			{
				itemRow = new JNSX(this.aai, RowType.Record, item, false);
				// Each item keeps, for the length of the build only, one value per group in ajo; a
				// group's aii is the slot, so every aii must be below yz.Count or SetValue throws.
				item.ajo = new object[this.yz.Count];
				foreach (TimeLineGroup group in this.yz)
				{
					item.ajo.SetValue(this.GetItemValue(item, group.Field), group.aii);
				}
				this.aai.a().a(itemRow);
			}
			// aaq keeps the child collection of the new root, so it stays in step with aai.
			this.aaq = this.aai.a();
			// abs is reused when it exists, so anything holding the old collection sees it emptied
			// rather than replaced.
			if (this.abs != null)
			{
				this.abs.Clear();
			}
			else
			{
				this.abs = new JNSR();
			}
			this.aai.a().c();
			this.aaj = new JNSQ(RowType.SourceRow, this.aai, null);
			// A Graphics from this control is passed to this.a with the root and aaj, after
			// FormatGroupRows has raised its events, and is disposed as soon as that call returns.
			Graphics graphics = this.CreateGraphics();
			this.FormatGroupRows();
			this.a(graphics, this.aai.a(), this.aaj);
			graphics.Dispose();
			graphics = null;
			this.RefreshVisibleRows();
			// aak, set true by Reset, is cleared only after a complete build.
			this.aak = false;
			// The cached group values in ajo are dropped once the rows exist; code that runs after
			// BuildRows cannot rely on them.
			foreach (TimeLineItem item in this.abd)
			{
				item.ajo = null;
			}
		}

		/// <summary>
		/// Calls G() first and then raises FormattingGroupRow once for each row in aao, so handlers
		/// see the rows as G() left them.
		/// </summary>
		internal void FormatGroupRows()
		{
			this.G();
			foreach (TimeLineGroupRow row in this.aao)
			{
				FormattingGroupRowEventArgs e = new FormattingGroupRowEventArgs(row);
				this.OnFormattingGroupRow(e);
			}
		}

		/// <summary>
		/// Restores default settings and replaces every collection with a new empty one, so Items,
		/// Fields, StoredFilters and GroupHeaderTotals obtained before the call no longer belong to
		/// the control.
		/// </summary>
		public new void Reset()
		{
			this.aej.Reset();
			this.aeh.Reset();
			this.ady.Reset();
			this.aef.Reset();
			this.aeg.Reset();
			this.adv.Reset();
			this.adx.Reset();
			this.BackgroundImage = null;
			this.adr = BackgroundImageDrawMode.Stretch;
			this.BorderStyle = BorderStyle.SunkenLight3D;
			this.abm = 255;
			this.abj = AlphaMode.Opaque;
			this.abk = AlphaMode.Empty;
			this.abn = 0f;
			this.abl = AlphaMode.Empty;
			this.abg = -1;
			this.aek = 20;
			this.ael = Appearance.Light3D;
			this.aem = ItemsLineStyle.None;
			this.abz = -1;
			this.BackColor = SystemColors.Window;
			this.abo = SystemColors.Window;
			this.abx = true;
			this.FlatBorderColor = SystemColors.ControlDark;
			this.aby = true;
			this.ThemedAreas = ThemedArea.All;
			this.hs.Reset();
			this.afh = true;
			this.yi = true;
			this.aez = DayOfWeek.Sunday;
			this.adw = HideSelection.HighlightInactive;
			this.aeu = ImageSource.ExternalImageList;
			this.aal = string.Empty;
			this.aam = string.Empty;
			// The default range runs from one month after DateTime.MinValue to one year before
			// DateTime.MaxValue.
			this.abt = DateTime.MinValue.AddMonths(1);
			this.abu = DateTime.MaxValue.AddYears(-1);
			this.MouseWheelBehavior = MouseWheelBehavior.Automatic;
			this.VerticalScrollBar = VerticalScrollBar.Automatic;
			this.aey = CalendarWeekRule.FirstDay;
			this.afd = "";
			this.aev = null;
			this.aew = null;
			this.aat = new TimeLineGroupHeaderTotalCollection(this);
			this.abe = new TimeLineItemCollection(this, false);
			this.abd = new TimeLineItemCollection(this, true);
			this.abi = new TimeLineFieldCollection(this);
			this.aau = new TimeLineStoredFilterCollection(this);
			this.yz = new TimeLineGroupCollection(this);
			// The filter is dropped by assigning the field directly, so ApplyingFilter and
			// FilterApplied are not raised and no items are re-read.
			this.aav = null;
			this.ach = true;
			this.acf = true;
			this.aak = true;
			base.Invalidate();
		}
		[Category("TimeLine Items"), DefaultValue(""), Description("Represents the string displayed before the text of the items.")]
		public string ItemsPrefix
		{
			get
			{
				return this.aal;
			}
			// q() runs only when the text actually changes, so assigning the same prefix twice
			// does no work.
			set
			{
				if (this.aal != value)
				{
					this.aal = value;
					this.q();
				}
			}
		}
		[Description("Represents the string displayed after the text of the items."), Category("TimeLine Items"), DefaultValue("")]
		public string ItemsSuffix
		{
			get
			{
				return this.aam;
			}
			set
			{
				if (this.aam != value)
				{
					this.aam = value;
					this.q();
				}
			}
		}
		[Description("Specifies what will be the text for the tooltip of the items"), DefaultValue(ItemToolTip.UseToolTipText), Category("TimeLine Items")]
		public ItemToolTip ItemToolTip
		{
			get
			{
				return this.aan;
			}
			// Stored without invalidating or refreshing anything.
			set
			{
				this.aan = value;
			}
		}
		/// <summary>
		/// Sets the expanded flag on every group row in abs, then rebuilds the visible list before
		/// H() and the repaint, so the scroll range matches the new layout.
		/// </summary>
		public void ExpandGroups()
		{
			foreach (JNSQ row in this.abs)
			{
				if (row.a() == RowType.Group)
				{
					row.a().a(true);
				}
			}
			this.RefreshVisibleRows();
			this.H();
			base.Invalidate();
		}
		public void CollapseGroups()
		{
			foreach (JNSQ row in this.abs)
			{
				if (row.a() == RowType.Group)
				{
					row.a().a(false);
				}
			}
			this.RefreshVisibleRows();
			this.H();
			base.Invalidate();
		}
		/// <summary>
		/// Matches rows by reference to the given TimeLineGroup, so every row of that group level
		/// collapses; a group that is not found changes nothing, but the visible list is still
		/// rebuilt.
		/// </summary>
		public void CollapseGroup(TimeLineGroup group)
		{
			foreach (JNSQ row in this.abs)
			{
				if (row.a() == RowType.Group && row.a().a() == group)
				{
					row.a().a(false);
				}
			}
			this.RefreshVisibleRows();
			this.H();
			base.Invalidate();
		}
		public void ExpandGroup(TimeLineGroup group)
		{
			foreach (JNSQ row in this.abs)
			{
				if (row.a() == RowType.Group && row.a().a() == group)
				{
					row.a().a(true);
				}
			}
			this.RefreshVisibleRows();
			this.H();
			base.Invalidate();
		}
		/// <summary>
		/// Walks abs in order and fills aap with the rows to display and abw with the item rows to
		/// place, stamping each row with its display index through b().
		/// </summary>
		private void RefreshVisibleRows()
		{
			this.aap = new ArrayList();
			this.abw = new ArrayList();
			checked
			{
				// With no rows, both lists stay empty and the scroll settings below are left
				// untouched.
				if (this.abs.Count == 0)
				{
					return;
				}
				// showChildren says whether the current branch is open, and level is the aii of
				// the last group visited.
				bool showChildren = true;
				int level = 0;
				foreach (JNSQ row in this.abs)
				{
					if (row.a() == RowType.Group)
					{
						// A group row is taken when its parent branch is open, or when its level
						// is at or above the last group seen; that is how a sibling or outer group
						// following a collapsed one becomes visible again.
						if (showChildren || row.a().a().aii <= level)
						{
							row.b(this.aap.Count);
							// When the last group level is shown as a row header, that group row
							// is not added, and its children count as visible whatever its own
							// state.
							if (row.a().a().aii != this.yz.Count - 1 || !this.ShowLastGroupAsRowHeader)
							{
								this.aap.Add(row);
								showChildren = row.c();
							}
							else
							{
								showChildren = true;
							}
							level = row.a().a().aii;
							// Example: with two group levels and ShowLastGroupAsRowHeader on, an
							// open top group is added at index 0. The group under it then gets
							// index 1 from b() without being added, and its item rows are stamped
							// with index 1 as well.
							if (row.a().a().a() == null && showChildren)
							{
								foreach (JNSX itemRow in row.a().a())
								{
									itemRow.a().b(this.aap.Count);
									this.abw.Add(itemRow.a());
								}
							}
						}
					}
					else if (showChildren && row.a() == RowType.Record)
					{
						row.b(this.aap.Count);
						this.aap.Add(row);
					}
				}
				// Without groups there are no group rows, so every item row is stamped with
				// display index 0 and placed in abw.
				if (this.yz.Count == 0)
				{
					foreach (JNSX itemRow in this.aai.a())
					{
						itemRow.a().b(0);
						this.abw.Add(itemRow.a());
					}
				}
				// aen starts at the first visible row after a rebuild and is pulled back to the
				// last row when a collapse has left its index beyond the list.
				if (this.aen == null)
				{
					this.aen = (JNSQ)this.aap[0];
				}
				else if (this.aen.b() > this.aap.Count - 1)
				{
					this.aen = (JNSQ)this.aap[this.aap.Count - 1];
				}
				// Rows per page are the client height minus h(), divided by RowHeight - 1.
				// Example: a height of 220, h() of 20 and RowHeight 21 give 200 / 20 = 10 rows.
				// RowHeight must exceed 1, or this division throws.
				base.b(0, this.aap.Count - 1, (base.ClientRectangle.Height - base.h()) / (this.RowHeight - 1), this.aen.b());
				// base.b(false) is called when every row fits on one page, and base.b(true) when
				// it does not.
				if ((base.ClientRectangle.Height - base.h()) / (this.RowHeight - 1) >= this.aap.Count)
				{
					base.b(false);
				}
				else
				{
					base.b(true);
				}
			}
		}
		internal bool UnboundMode
		{
			get
			{
				return this.aar;
			}
			// The old mode's table is disposed before the flag changes, and a new one is created
			// only after it is set, so at most one table exists at a time.
			set
			{
				if (this.aar != value)
				{
					if (this.aar)
					{
						this.DisposeUnboundTable();
					}
					this.aar = value;
					if (this.aar)
					{
						this.CreateUnboundTable();
					}
				}
			}
		}
		/// <summary>
		/// Builds a DataTable with three unnamed leading columns typed DateTime, DateTime and
		/// string, followed by one column per field, named by its DataMember and typed by
		/// field.Type.
		/// </summary>
		private void CreateUnboundTable()
		{
			if (this.aas != null)
			{
				this.DisposeUnboundTable();
			}
			this.aas = new DataTable("");
			this.aas.Columns.Add("", typeof(DateTime));
			this.aas.Columns.Add("", typeof(DateTime));
			this.aas.Columns.Add("", typeof(string));
			foreach (TimeLineField field in this.abi)
			{
				// Two fields with the same DataMember make Columns.Add throw a
				// DuplicateNameException.
				this.aas.Columns.Add(new DataColumn(field.DataMember, field.Type));
			}
			this.a(null, new BindingMemberInfo(""), true);
		}
		[Browsable(false)]
		public TimeLineGroupHeaderTotalCollection GroupHeaderTotals
		{
			get
			{
				return this.aat;
			}
		}
		/// <summary>
		/// Does nothing when no table exists; otherwise disposes it and passes null to this.a.
		/// </summary>
		private void DisposeUnboundTable()
		{
			if (this.aas != null)
			{
				this.aas.Dispose();
				this.aas = null;
				this.a((CurrencyManager)null);
			}
		}
		/// <summary>
		/// Empties both item collections, then creates one TimeLineItem per entry up to ze.Count,
		/// adding each to abe before raising ItemRead for it.
		/// </summary>
		internal void ReadItems()
		{
			this.abe.a();
			this.abd.a();
			// When ze is null, both collections stay empty and null is passed to this.a.
			if (this.ze == null)
			{
				this.a((CurrencyManager)null);
				return;
			}
			try
			{
				for (int i = 0; i < this.ze.Count; i++)
				{
					TimeLineItem item = new TimeLineItem();
					this.abe.c(item);
					ItemEventArgs e = new ItemEventArgs(item);
					this.OnItemRead(e);
				}
				// Filtering runs only after every item has been read and every ItemRead handler
				// has run, then M() is called.
				this.ApplyFilter();
				this.M();
			}
			catch (Exception ex)
			{
				this.a((CurrencyManager)null);
				throw ex;
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public TimeLineStoredFilterCollection StoredFilters
		{
			get
			{
				return this.aau;
			}
		}
		[DefaultValue((string)null), TypeConverter(typeof(FilterConditionConverter)), Description("Represents the criteria used to filter the items in the TimeLine."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("Groups & Filter"), Editor(typeof(FilterConditionEditor), typeof(UITypeEditor))]
		public IFilterCondition FilterCondition
		{
			get
			{
				return this.aav;
			}
			set
			{
				// A condition that belongs to another TimeLine makes the setter throw before any
				// state has changed.
				if (value != null)
				{
					if (value.FilterCondition != null && !value.FilterCondition.a(this))
					{
						throw new InvalidOperationException("TimeLine.FilterCondition.TimeLine does not match");
					}
					if (value is TimeLineStoredFilter && ((TimeLineStoredFilter)value).TimeLine != this)
					{
						throw new InvalidOperationException("FilterCondition.TimeLine does not match TimeLine.StoredFilters");
					}
					if (value.FilterCondition != null && !value.FilterCondition.a(this))
					{
						throw new InvalidOperationException("TimeLine.FilterCondition.TimeLine does not match");
					}
				}
				// Assigning the filter already in use does nothing, so no events are raised and no
				// items are re-read.
				if (this.aav != value)
				{
					if (this.aav != null)
					{
						// The current filter is detached before ApplyingFilter is raised. A value
						// that is not a TimeLineFilterCondition is cast to TimeLineStoredFilter,
						// so those are the only two kinds this setter takes.
						if (this.aav is TimeLineFilterCondition)
						{
							((TimeLineFilterCondition)this.aav).ago = null;
						}
						else
						{
							((TimeLineStoredFilter)this.aav).a(false);
						}
					}
					CancelEventArgs cancelEventArgs = new CancelEventArgs();
					this.OnApplyingFilter(cancelEventArgs);
					// When a handler sets Cancel, aav keeps its old value and FilterApplied is not
					// raised.
					if (!cancelEventArgs.Cancel)
					{
						this.aav = value;
						if (this.aav != null)
						{
							if (this.aav is TimeLineFilterCondition)
							{
								((TimeLineFilterCondition)this.aav).ago = this;
							}
							else
							{
								((TimeLineStoredFilter)this.aav).a(true);
							}
						}
						// Items are re-read only when ze is set, and ReadItems applies the new
						// filter on its own.
						if (this.ze != null)
						{
							this.ReadItems();
						}
						this.OnFilterApplied(EventArgs.Empty);
					}
				}
			}
		}
		[Browsable(false)]
		public TimeLineFilterCondition FilterConditionApplied
		{
			get
			{
				// For a stored filter this is the condition the filter holds; with no filter it is
				// null.
				if (this.aav != null)
				{
					return this.aav.FilterCondition;
				}
				return null;
			}
		}
		/// <summary>
		/// Rebuilds abd from abe in the same order, keeping only the items for which
		/// FilterConditionApplied.b returns true, or every item when no filter is set. No rows are
		/// rebuilt here.
		/// </summary>
		internal void ApplyFilter()
		{
			this.abd.a();
			foreach (TimeLineItem item in this.abe)
			{
				if (this.FilterConditionApplied != null)
				{
					if (this.FilterConditionApplied.b(item))
					{
						this.abd.c(item);
					}
				}
				else
				{
					this.abd.c(item);
				}
			}
		}
		/// <summary>
		/// Goes through the FilterCondition setter, so ApplyingFilter can still cancel the removal
		/// and the items are re-read.
		/// </summary>
		public void RemoveFilter()
		{
			if (this.aav != null)
			{
				this.FilterCondition = null;
			}
		}
		/// <summary>
		/// In unbound mode this returns an empty string, so GetStartTime gives DateTime.MinValue
		/// for every item.
		/// </summary>
		internal string StartTimeField
		{
			get
			{
				if (!this.aar)
				{
					return this.aaw;
				}
				return string.Empty;
			}
		}
		internal string EndTimeField
		{
			get
			{
				if (!this.aar)
				{
					return this.aax;
				}
				return string.Empty;
			}
		}
		internal string TextField
		{
			get
			{
				if (!this.aar)
				{
					return this.aay;
				}
				return string.Empty;
			}
		}
		[Description("Specifies the property of the data source to map to the StartTime property of the TimeLineItem objects."), TypeConverter(typeof(DataSourceFieldsConverter)), DefaultValue(""), Category("Data"), Editor(typeof(DataSourceFieldsEditor), typeof(UITypeEditor))]
		public string StartTimeMember
		{
			get
			{
				return this.aaz.BindingMember;
			}
			// A null value is treated as empty. BindingMemberInfo splits a dotted member, so
			// "Orders.OrderDate" gives the path "Orders" and the field "OrderDate".
			set
			{
				if (value == null)
				{
					value = "";
				}
				BindingMemberInfo bindingMemberInfo = new BindingMemberInfo(value);
				if (!bindingMemberInfo.Equals(this.aaz))
				{
					if (!this.UnboundMode)
					{
						// An empty DataMember takes the path of the new member, and this happens
						// before the member is validated.
						if (this.DataMember == "")
						{
							this.DataMember = bindingMemberInfo.BindingPath;
						}
						// Validation runs only when ze is set and the value is not empty, and it
						// throws before aaz or aaw change.
						if (this.ze != null && "" != value && !this.a(bindingMemberInfo))
						{
							throw new Exception("StartTimeMember invalid.");
						}
						this.aaz = bindingMemberInfo;
						this.aaw = this.aaz.BindingField;
						this.ReadItems();
						return;
					}
					// In unbound mode the member is stored, but items are not re-read.
					this.aaz = bindingMemberInfo;
					this.aaw = this.aaz.BindingField;
				}
			}
		}
		[TypeConverter(typeof(DataSourceFieldsConverter)), DefaultValue(""), Description("Specifies the property of the data source to map to the EndTime property of the TimeLineItem objects."), Category("Data"), Editor(typeof(DataSourceFieldsEditor), typeof(UITypeEditor))]
		public string EndTimeMember
		{
			get
			{
				return this.aba.BindingMember;
			}
			set
			{
				if (value == null)
				{
					value = "";
				}
				BindingMemberInfo bindingMemberInfo = new BindingMemberInfo(value);
				if (!bindingMemberInfo.Equals(this.aba))
				{
					if (!this.UnboundMode)
					{
						if (this.DataMember == "")
						{
							this.DataMember = bindingMemberInfo.BindingPath;
						}
						// Same order as StartTimeMember: the path may set DataMember, then the
						// member is validated, stored in aba and aax, and the items are re-read.
						if (this.ze != null && "" != value && !this.a(bindingMemberInfo))
						{
							throw new Exception("EndTimeMember invalid.");
						}
						this.aba = bindingMemberInfo;
						this.aax = this.aba.BindingField;
						this.ReadItems();
						return;
					}
					this.aba = bindingMemberInfo;
					this.aax = this.aba.BindingField;
				}
			}
		}
		[DefaultValue(""), TypeConverter(typeof(DataSourceFieldsConverter)), Category("Data"), Description("Specifies the property of the data source to map to the Text property of the TimeLineItem objects."), Editor(typeof(DataSourceFieldsEditor), typeof(UITypeEditor))]
		public string TextMember
		{
			get
			{
				return this.abb.BindingMember;
			}
			set
			{
				if (value == null)
				{
					value = "";
				}
				BindingMemberInfo bindingMemberInfo = new BindingMemberInfo(value);
				if (!bindingMemberInfo.Equals(this.abb))
				{
					if (!this.UnboundMode)
					{
						if (this.DataMember == "")
						{
							this.DataMember = bindingMemberInfo.BindingPath;
						}
						// Same order as StartTimeMember, with the member stored in abb and aay.
						if (this.ze != null && "" != value && !this.a(bindingMemberInfo))
						{
							throw new Exception("TextMember invalid.");
						}
						this.abb = bindingMemberInfo;
						this.aay = this.abb.BindingField;
						this.ReadItems();
						return;
					}
					this.abb = bindingMemberInfo;
					this.aay = this.abb.BindingField;
				}
			}
		}
		[Description("Specifies the property of the data source to use as tooltip for the item when the ItemToolTip property is set as UseToolTipMember."), DefaultValue(""), Editor(typeof(DataSourceFieldsEditor), typeof(UITypeEditor)), TypeConverter(typeof(DataSourceFieldsConverter)), Category("Data")]
		public string ToolTipMember
		{
			get
			{
				return this.abc.BindingMember;
			}
			set
			{
				if (value == null)
				{
					value = "";
				}
				BindingMemberInfo bindingMemberInfo = new BindingMemberInfo(value);
				// Unlike the other members, this one never re-reads items and is stored the same
				// way in both modes; GetToolTip reads its field straight from abc.
				if (!bindingMemberInfo.Equals(this.abc))
				{
					if (!this.UnboundMode)
					{
						if (this.DataMember == "")
						{
							this.DataMember = bindingMemberInfo.BindingPath;
						}
						if (this.ze != null && "" != value && !this.a(bindingMemberInfo))
						{
							throw new Exception("ToolTipMember invalid.");
						}
					}
					this.abc = bindingMemberInfo;
				}
			}
		}
		[Browsable(false), Description("Represents the collection of the items contained in the TimeLine control")]
		public TimeLineItemCollection Items
		{
			get
			{
				return this.abd;
			}
		}
		[Browsable(false)]
		public TimeLineSelectedItemCollection SelectedItems
		{
			get
			{
				return this.abf;
			}
		}
		internal VisualStyle GetVisualStyle(ThemedArea area)
		{
			// An area missing from the switch, or one whose own style is Default, falls back to
			// the control's VisualStyle.
			VisualStyle visualStyle = VisualStyle.Default;
			switch (area)
			{
			case ThemedArea.Border:
				visualStyle = VisualStyleAreas.ControlBorderStyle;
				break;
			case ThemedArea.GroupRows:
				visualStyle = VisualStyleAreas.GroupRowsStyle;
				break;
			case ThemedArea.LowerTierScale:
				visualStyle = VisualStyleAreas.BottomTierScaleStyle;
				break;
			case ThemedArea.DropDownCalendar:
				visualStyle = VisualStyleAreas.DropDownCalendarStyle;
				break;
			case ThemedArea.UpperTierScale:
				visualStyle = VisualStyleAreas.UpperTierScaleStyle;
				break;
			}
			if (visualStyle == VisualStyle.Default)
			{
				visualStyle = this.VisualStyle;
			}
			return visualStyle;
		}
		/// <summary>
		/// The selection collection is created on first use, so SelectedItems is null until
		/// something has been selected.
		/// </summary>
		internal void AddSelection(ITimeLineObject selectedObject)
		{
			if (this.abf == null)
			{
				this.abf = new TimeLineSelectedItemCollection(this);
			}
			this.abf.Add(selectedObject);
		}
		internal void RemoveSelection(ITimeLineObject selectedObject)
		{
			// Removing an object that is not selected does nothing; otherwise the item's akd flag
			// is cleared before the object is removed.
			if (this.abf != null && this.abf.Contains(selectedObject))
			{
				if (selectedObject.Item != null)
				{
					selectedObject.Item.akd = false;
				}
				this.abf.Remove(selectedObject);
			}
		}
		/// <summary>
		/// Reads the start-time property of the row at item.aji in ze.List. DateTime.MinValue
		/// stands for no value, and it is also returned on any failure, such as ze being null, the
		/// property missing or a value that is not a DateTime.
		/// </summary>
		internal DateTime GetStartTime(TimeLineItem item)
		{
			DateTime result;
			try
			{
				string name = this.StartTimeField;
				PropertyDescriptorCollection itemProperties = this.ze.GetItemProperties();
				if (name != string.Empty)
				{
					PropertyDescriptor propertyDescriptor = itemProperties.Find(name, true);
					object value = propertyDescriptor.GetValue(this.ze.List[item.aji]);
					if (value == null || value == DBNull.Value)
					{
						result = DateTime.MinValue;
					}
					else
					{
						result = (DateTime)value;
					}
				}
				else
				{
					result = DateTime.MinValue;
				}
			}
			catch
			{
				result = DateTime.MinValue;
			}
			return result;
		}
		/// <summary>
		/// Follows the same rules as GetStartTime, using EndTimeField.
		/// </summary>
		internal DateTime GetEndTime(TimeLineItem item)
		{
			DateTime result;
			try
			{
				string name = this.EndTimeField;
				PropertyDescriptorCollection itemProperties = this.ze.GetItemProperties();
				if (name != string.Empty)
				{
					PropertyDescriptor propertyDescriptor = itemProperties.Find(name, true);
					object value = propertyDescriptor.GetValue(this.ze.List[item.aji]);
					if (value == null || value == DBNull.Value)
					{
						result = DateTime.MinValue;
					}
					else
					{
						result = (DateTime)value;
					}
				}
				else
				{
					result = DateTime.MinValue;
				}
			}
			catch
			{
				result = DateTime.MinValue;
			}
			return result;
		}
		/// <summary>
		/// An empty ToolTipMember, a missing property or a null value, which makes ToString throw,
		/// all give an empty string.
		/// </summary>
		internal string GetToolTip(TimeLineItem item)
		{
			string result;
			try
			{
				if (this.ToolTipMember.Length > 0)
				{
					string bindingField = this.abc.BindingField;
					PropertyDescriptorCollection itemProperties = this.ze.GetItemProperties();
					if (bindingField != string.Empty)
					{
						PropertyDescriptor propertyDescriptor = itemProperties.Find(bindingField, true);
						object value = propertyDescriptor.GetValue(this.ze.List[item.aji]);
						result = value.ToString();
						return result;
					}
				}
				result = "";
			}
			catch
			{
				result = "";
			}
			return result;
		}
		/// <summary>
		/// A null value makes ToString throw, and the catch turns that into an empty string, like
		/// an empty TextField does.
		/// </summary>
		internal string GetText(TimeLineItem item)
		{
			string result;
			try
			{
				string name = this.TextField;
				PropertyDescriptorCollection itemProperties = this.ze.GetItemProperties();
				if (name != string.Empty)
				{
					PropertyDescriptor propertyDescriptor = itemProperties.Find(name, true);
					object value = propertyDescriptor.GetValue(this.ze.List[item.aji]);
					result = value.ToString();
				}
				else
				{
					result = "";
				}
			}
			catch
			{
				result = "";
			}
			return result;
		}
		/// <summary>
		/// Does nothing when ze is null. A null value is stored as DBNull.Value, and for an
		/// IEditableObject row the set is wrapped in BeginEdit and EndEdit.
		/// </summary>
		private void SetDataValue(object dataRow, string dataMember, object value, int position)
		{
			if (this.ze != null)
			{
				if (value == null)
				{
					value = DBNull.Value;
				}
				if (dataRow is IEditableObject)
				{
					IEditableObject editableObject = (IEditableObject)dataRow;
					editableObject.BeginEdit();
				}
				PropertyDescriptorCollection itemProperties = this.ze.GetItemProperties();
				PropertyDescriptor propertyDescriptor = itemProperties.Find(dataMember, true);
				// An unknown member is skipped without error, but EndEdit still runs.
				if (propertyDescriptor != null)
				{
					propertyDescriptor.SetValue(dataRow, value);
				}
				if (dataRow is IEditableObject)
				{
					IEditableObject editableObject2 = (IEditableObject)dataRow;
					editableObject2.EndEdit();
				}
				// An IBindingList can raise ListChanged itself; for any other list, b is called
				// with the row's position.
				if (this.ze != null && !typeof(IBindingList).IsAssignableFrom(this.ze.List.GetType()))
				{
					this.b(position);
				}
			}
		}
		/// <summary>
		/// Every SetItemValue overload resolves the data member and writes through SetDataValue,
		/// using item.DataRow and item.aji.
		/// </summary>
		internal void SetItemValue(TimeLineItem item, string dataMember, object value)
		{
			this.SetDataValue(item.DataRow, dataMember, value, item.aji);
		}
		internal void SetItemValue(TimeLineItem item, int fieldIndex, object value)
		{
			this.SetDataValue(item.DataRow, this.abi[fieldIndex].DataMember, value, item.aji);
		}
		internal void SetItemValue(TimeLineItem item, TimeLineField field, object value)
		{
			this.SetDataValue(item.DataRow, field.DataMember, value, item.aji);
		}
		/// <summary>
		/// An unknown key, or any other lookup failure, gives null instead of an exception.
		/// </summary>
		internal object GetItemValue(TimeLineItem item, string fieldKey)
		{
			object result;
			try
			{
				result = this.GetItemValue(item, this.abi[fieldKey]);
			}
			catch
			{
				result = null;
			}
			return result;
		}
		internal object GetItemValue(TimeLineItem item, int fieldIndex)
		{
			object result;
			try
			{
				result = this.GetItemValue(item, this.abi[fieldIndex]);
			}
			catch
			{
				result = null;
			}
			return result;
		}
		/// <summary>
		/// Returns null when ze is null, when the field has no DataMember, when no property matches
		/// it, or when the read fails.
		/// </summary>
		internal object GetItemValue(TimeLineItem item, TimeLineField field)
		{
			object result;
			try
			{
				if (this.ze != null)
				{
					PropertyDescriptorCollection itemProperties = this.ze.GetItemProperties();
					if (field.DataMember != string.Empty)
					{
						PropertyDescriptor propertyDescriptor = itemProperties.Find(field.DataMember, true);
						if (propertyDescriptor != null)
						{
							object value = propertyDescriptor.GetValue(this.ze.List[item.aji]);
							result = value;
						}
						else
						{
							result = null;
						}
					}
					else
					{
						result = null;
					}
				}
				else
				{
					result = null;
				}
			}
			catch
			{
				result = null;
			}
			return result;
		}
		/// <summary>
		/// With a ValueList that replaces values, a mapped value shows its item's Text. Values for
		/// which JNSAG.b returns true show field.GroupEmptyString, and any other value shows its
		/// ToString.
		/// </summary>
		internal string GetDisplayText(object value, TimeLineField field)
		{
			string result;
			if (field.ValueList != null && field.ValueList.ReplaceValues)
			{
				TimeLineValueListItem valueListItem = field.ValueList[value];
				if (valueListItem == null)
				{
					if (JNSAG.b(value))
					{
						result = field.GroupEmptyString;
					}
					else
					{
						result = value.ToString();
					}
				}
				else
				{
					result = valueListItem.Text;
				}
			}
			else if (JNSAG.b(value))
			{
				result = field.GroupEmptyString;
			}
			else
			{
				result = value.ToString();
			}
			return result;
		}
		/// <summary>
		/// Returns the type code of the bound property's type, so an int property gives
		/// TypeCode.Int32. TypeCode.String is returned when ze is null, the field has no
		/// DataMember, or the lookup fails.
		/// </summary>
		internal TypeCode GetFieldTypeCode(TimeLineField field)
		{
			TypeCode result;
			try
			{
				if (this.ze != null)
				{
					PropertyDescriptorCollection itemProperties = this.ze.GetItemProperties();
					if (field.DataMember != string.Empty)
					{
						PropertyDescriptor propertyDescriptor = itemProperties.Find(field.DataMember, true);
						TypeCode typeCode = Type.GetTypeCode(propertyDescriptor.PropertyType);
						result = typeCode;
					}
					else
					{
						result = TypeCode.String;
					}
				}
				else
				{
					result = TypeCode.String;
				}
			}
			catch
			{
				result = TypeCode.String;
			}
			return result;
		}
		/// <summary>
		/// Replaces every field with one TimeLineField per item property, named after that
		/// property, so settings made on the earlier fields are lost. Does nothing in unbound mode
		/// or when ze is null.
		/// </summary>
		public void RetrieveFields()
		{
			if (this.ze != null && !this.UnboundMode)
			{
				this.abi.Clear();
				PropertyDescriptorCollection itemProperties = this.ze.GetItemProperties();
				foreach (PropertyDescriptor propertyDescriptor in itemProperties)
				{
					TimeLineField item = new TimeLineField(propertyDescriptor.Name);
					this.abi.Add(item);
				}
			}
		}
		[Description("Specifies the default image list index value of the image displayed in the items."), Category("TimeLine Items"), DefaultValue(-1)]
		public int DefaultItemsImageIndex
		{
			get
			{
				return this.abg;
			}
			set
			{
				// Repaints only when the index changes; the default is -1.
				if (this.abg != value)
				{
					this.abg = value;
					base.Invalidate();
				}
			}
		}
		internal TimeLineField ItemsImageField
		{
			get
			{
				return this.abh;
			}
			set
			{
				// The outgoing field has its ItemsImage flag cleared, but the incoming field's
				// flag is not set here.
				if (this.abh != value)
				{
					if (this.abh != null)
					{
						this.abh.ItemsImage = false;
					}
					this.abh = value;
					base.Invalidate();
				}
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public TimeLineFieldCollection Fields
		{
			get
			{
				return this.abi;
			}
		}
	}
}
