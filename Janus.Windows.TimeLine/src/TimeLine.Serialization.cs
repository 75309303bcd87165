/*
 * Builds the timeline control's default state, releases its resources, exposes a few date, editing
 * and data-binding properties, and saves and restores its layout. SerializeCore and
 * DeserializeCore take a PersistenceMode flag set and, for each flag present, write or read one
 * keyed section through the layout writer or reader. Helper methods handle the image list, the
 * drop-down calendar and a large group of scalar properties. The writers skip empty collections
 * and values equal to their defaults. The readers fall back to those same defaults when a key is
 * absent, so the two sides must agree on every default. While DeserializeCore runs,
 * isRestoringLayout is raised, and each selected collection is replaced by a fresh instance before
 * it is filled.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Globalization;

namespace Janus.Windows.TimeLine
{
    public partial class TimeLine : ScrollableBase, INotifyValueMemberChanged, INotifyDisplayMemberChanged, INotifyImageMemberChanged, INotifyDataSourceChanged, ISupportInitialize, Janus.Windows.Common.Layouts.IJanusXmlLayoutsSupport, Janus.Windows.Common.IJanusControl, Janus.Windows.Common.IJanusFieldOwner, Janus.Windows.Common.ITextBoxOwner
	{
		/// <summary>
		/// Releases the tool tip and time display whether or not disposing is true, and the
		/// components container only when it is. Each released field is set to null, so a second
		/// Dispose call skips it. The base class is disposed last, after this control's own
		/// resources.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if ( this.toolTip != null )
			{
				this.toolTip.Dispose();
				this.toolTip = null;
			}
			if ( this.timeDisplay != null )
			{
				// The time display is freed through its Release method rather than Dispose, and
				// the field is cleared so the release happens only once.
				this.timeDisplay.Release();
				this.timeDisplay = null;
			}
			if ( disposing )
				if ( this.components != null )
					this.components.Dispose();
			base.Dispose( disposing );
		}		
		/// <summary>
		/// Gets a value indicating the last date visible in the control at the current time. This property is used internally.
		/// </summary>
		[Browsable(false)]
		public DateTime LastDate
		{
			// Computed on every read by mapping the right edge of the client area to a date, not
			// taken from the lastDate field, so it follows scrolling, zooming and resizing.
			get { return this.GetDateFromPosition( this.ClientRectangle.Right );	}
		}

		/// <summary>
		/// Stores the value and raises the change event only when it differs, so setting the same
		/// date again triggers no handlers.
		/// </summary>
		private void setLastDate(DateTime value)
		{
			if(this.lastDate != value)
			{
				lastDate = value;
				this.OnLastDateChanged(System.EventArgs.Empty);
			}
		}
		
		/// <summary>
		/// Gets or sets the first date visible in the control. 
		/// </summary>
		[Description("Represents the first visible date in the control")]
		[Category("Dates")]
		public DateTime FirstDate
		{
			get
			{
				return this.firstDate;
			}
			// Clamps the value into the range minDate to maxDate before anything else; for
			// example, with minDate at the first of a month, an earlier value becomes that first
			// day.
			set
			{
				if( value < this.minDate )
					value = this.minDate;
				if( value > this.maxDate )
					value = this.maxDate;

				// The change test uses the clamped value before any truncation to midnight, so the
				// event and Fetch follow whenever the clamped value differs from the stored one.
				if( this.firstDate != value )
				{
					// For the Hour30Minutes, Month and Week bottom-tier intervals the time of day
					// is dropped, so a value of 14:30 on some day becomes 00:00 on that same day.
					if( this.BottomTier.Interval == TimeLineInterval.Hour30Minutes || this.BottomTier.Interval == TimeLineInterval.Month || this.BottomTier.Interval == TimeLineInterval.Week )
						value = value.Date;
                    
					this.firstDate = value;
					// The event is raised before Fetch, so handlers see the new firstDate before
					// the data for it has been fetched.
					this.OnFirstDateChanged( EventArgs.Empty );
					this.Fetch();
				}
			}
		}
		/// <summary>
		/// Creates the components container that Dispose frees when disposing, and gives the
		/// control a 200 by 200 default size.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(TimeLine));
			this.Size = new Size(200,200);
		}

		/// <summary>
		/// Gets the width in pixels of the smallest time interval (one timescale cell) visible in the control based on the current zoom level. This property is used internally.
		/// </summary>
		[Browsable(false)]
		public int IntervalWidth
		{
			get{return this.intervalWidth;}
		}
		/// <summary>
		/// Builds every collection, timescale and predefined style the control starts with, then
		/// sets the first date to today and derives the row height from the font. The properties,
		/// serializers and painting code rely on these fields being non-null.
		/// </summary>
		private void InitializeCore()
		{

			this.tmrDoubleClick = new System.Windows.Forms.Timer();
			// The timer interval is the system double-click time; its Tick event is handled by
			// tmrDoubleClick_Tick.
			this.tmrDoubleClick.Interval = SystemInformation.DoubleClickTime;
			this.tmrDoubleClick.Tick += new EventHandler(tmrDoubleClick_Tick);
			// The boolean argument separates the two item collections: the top collection gets
			// true and the bottom one gets false. Only bottomItems is written by the layout
			// serializer.
			this.topItems = new TimeLineItemCollection( this, true );
			this.bottomItems = new TimeLineItemCollection( this, false );
			this.selectedItems = new TimeLineSelectedItemCollection( this );
			this.formatConditions = new TimeLineFormatConditionCollection( this );
			this.storedFilters = new TimeLineStoredFilterCollection( this );
			this.layouts = new TimeLineLayoutCollection( this );
			// The month scale gets a size 16 font and the week and day scales size 8.
			// DeserializeOtherProperties rebuilds all three with size 8.
			this.month = new Timescale(this, new Font(Strings.GetString("\u000E;257;"),16), TimeLineInterval.Month );
			this.week = new Timescale(this, new Font(Strings.GetString("\u000E;257;"),8), TimeLineInterval.Week );;
			this.dayScale = new Timescale(this, new Font(Strings.GetString("\u000E;257;"),8), TimeLineInterval.Day );;
			// Only the day scale is switched into its day-hour mode.
			this.dayScale.DayHourScale(true);
			this.groups = new TimeLineGroupCollection( this );
			this.schema = new WorkingHoursSchema(this);
			this.fields = new TimeLineFieldCollection(this);
			this.groupHeaderTotals = new TimeLineGroupHeaderTotalCollection(this);
			this.SetGraphicsProperties( null );
			this.firstDate = DateTime.Today;
			// The font height is truncated to an int and 13 is added; a height of 15.3 gives 15,
			// so rowHeight is 28.
			this.rowHeight = (int)Font.GetHeight() + 13;
			// Starts in the same bound state that the DataSource setter selects for a null source.
			this.SetIsBeingBound( true );
            // Each predefined style gets its own PredefinedStyle kind and a Parent name string.
            this.groupRowStyle = new TimeLineFormatStyle(this, PredefinedStyle.GroupRow);
            this.groupRowStyle.Parent = Strings.GetString("\u001D(5/*\u00085-)\u001C5(7;.\t.#6?");

            this.rowHeaderStyle = new TimeLineFormatStyle(this, PredefinedStyle.RowHeader);
            rowHeaderStyle.Parent = Strings.GetString("\u00085-\u0012?;>?()\u001C5(7;.\t.#6?");

			this.itemStyle = new TimeLineFormatStyle( this, PredefinedStyle.Item);
			this.itemStyle.Parent = Strings.GetString("\u0013.?7)\u001C5(7;.\t.#6?");

			this.itemBarStyle = new TimeLineFormatStyle( this, PredefinedStyle.ItemBar);
			this.itemBarStyle.Parent = Strings.GetString("\u0013.?7)\u0018;(\u001C5(7;.\t.#6?");

			this.selectedStyle = new TimeLineFormatStyle( this, PredefinedStyle.Selected);
			this.selectedStyle.Parent = Strings.GetString("\t?6?9.?>\u001C5(7;.\t.#6?");

			this.inactiveStyle = new TimeLineFormatStyle( this, PredefinedStyle.SelectedInactive);
			this.inactiveStyle.Parent = Strings.GetString("\t?6?9.?>\u00134;9.3,?\u001C5(7;.\t.#6?");

			this.bottomStyle = new TimeLineFormatStyle( this, PredefinedStyle.LowerScale );
			this.bottomStyle.Parent = Strings.GetString("\u00165-?(\t9;6?\u000E3?(\u001C5(7;.\t.#6?");

			this.topStyle = new TimeLineFormatStyle( this, PredefinedStyle.UpperScale );
			this.topStyle.Parent = Strings.GetString("\u000F**?(\t9;6?\u000E3?(\u001C5(7;.\t.#6?");

			this.noneStyle = new TimeLineFormatStyle( this, PredefinedStyle.None );
			this.noneStyle.Parent = Strings.GetString("\u0018;91=(5/4>\u001C5(7;.\t.#6?");

			// highlightStyle uses PredefinedStyle.None just like noneStyle; the two differ only in
			// their Parent string.
			this.highlightStyle = new TimeLineFormatStyle( this, PredefinedStyle.None );
			this.highlightStyle.Parent = Strings.GetString("\r5(134=\u000E37?\u001C5(7;.\t.#6?");
		}
		/// <summary>
		/// Gets or sets a value indicating whether users can make changes to the user interface. Default is </B>True.</b>
		/// </summary>
		[DefaultValue(true),
		Category("Behavior"),
		Description("Indicates whether edits are allowed")]
		public bool AllowEdit
		{
			get{return this.allowedit;}
		    set
		    {
		        // The display is refreshed only on an actual change, so assigning the current
		        // value costs nothing.
		        if(this.allowedit!=value)
		        {
		            this.allowedit = value;
		            this.RefreshDisplay();
		        }
		    }
		}
		/// <summary>
		/// Indicates if items are always drop on an interval. Default is true.
		/// </summary>
		/// <remarks>
		/// This property only takes effect if the DisplayModeType is set on Date.
		/// You can use this property in the case that you do not want to allow drops on items.
		/// </remarks>
		/// <example>
		/// If ForceDropOnInterval is set to true, and the user drops an item on an position different from an interval a new
		/// interval is calculated and the item is placed at the nearest interval.
		/// if ForceDropOnInterval is set to false, and the user drops an item on an position different from an interval then
		/// the item is placed exactly at that position.
		/// </example>
		public bool ForceDropOnIntervals
		{
			get{return this.forceDropOnIntervals;}
			// A plain field assignment with no refresh or event. The layout writes it only when it
			// is false.
			set{this.forceDropOnIntervals = value;}
		}
		/// <summary>
		/// Indicates what is allowed to do with an item when this is dragged. Default value is All.
		/// </summary>
		[DefaultValue(AllowItemDrag.All),
		Description("Indicates which options the user has when dragging items."),
		Category("Behavior"),
		Editor(typeof(Design.FlagsEnumEditor), typeof(UITypeEditor)), 
		TypeConverter(typeof(Design.FlagsEnumConverter))]
		public AllowItemDrag AllowItemDrag
		{
			get{return this.allowItemDrag;}
			set
			{
				// Stored as given with no refresh; the designer attributes treat it as a flags
				// value. The layout writes it only when it differs from All.
				this.allowItemDrag = value;
			}
		}
		/// <summary>
		/// Indicates if the DropDownCalendar is shown or not when the user click in the timescale.
		/// </summary>
		[Description("Indicates whether the DropDrowCalendar should be displayed when the user press the timescale."),
		Category("Timescale"),
		DefaultValue(true)]
		public bool DropDownNavigator
		{
			get{return this.allowDropDownNavigator;}
			// Backed by allowDropDownNavigator, which the layout writes only when it is false.
			set{this.allowDropDownNavigator = value;}
		}

		/// <summary>
		/// Gets or sets the data source for which the TimeLine is displaying data for.
		/// </summary>
		[RefreshProperties(RefreshProperties.Repaint)]
		[TypeConverter("System.Windows.Forms.Design.DataSourceConverter, System.Design")]
		[Category("Data")]
		[Description("Represent the data source that the TimeLine is displaying data for")]
		[DefaultValue(null)]
		public object DataSource
		{
			get{ return this.dataSource;}
			set
			{
				// The order matters here. The bound state is set from whether the value is null,
				// then binding runs with the existing member info and false as the third argument,
				// and only after that is the field stored. While SetDataBinding runs, dataSource
				// still holds the previous source.
				this.SetIsBeingBound( value == null );	

				this.SetDataBinding( value , this.boundMemberInfo , false );
			
				this.dataSource = value;
				// Clearing the source also resets DataMember to an empty string.
				if( value == null )
					this.DataMember = "";
			}
		}
		/// <summary>
		/// Method used to refetch the data of the underlying data source
		/// </summary>
		public void Refetch()
		{
			// Rebinds to the stored source and member, passing true where the DataSource setter
			// passes false.
			this.SetDataBinding( this.dataSource , this.boundMemberInfo , true );
		}
		/// <summary>
		/// Sets the underlying data source bound to this TimeLine
		/// </summary>
		/// <param name="dataSource"></param>
		/// <param name="dataMember"></param>
		public void SetDataBinding(object dataSource, string dataMember)
		{
			// Wraps the member string in a BindingMemberInfo and then calls Fetch, which the
			// DataSource setter does not do.
			this.SetDataBinding( dataSource , new System.Windows.Forms.BindingMemberInfo(dataMember) , true );
			this.Fetch();
		}
		#region Persistence Layout Code
		#region SerializeCore & DeserializeCore
		/// <summary>
		/// Restores the sections selected by mode from the reader. Most sections are replaced
		/// wholesale rather than merged, and the scalar properties fall back to their defaults when
		/// absent.
		/// </summary>
		internal void DeserializeCore( Janus.Windows.Common.Layouts.JanusLayoutReader reader, PersistenceMode mode )
		{
			this.isRestoringLayout = true;
			PersistenceMode pm = mode;
			bool isFields = true;
			bool isInternalImageSource = true;
			bool isAppearanceProps = true;
			bool isOtherProps = true;
			bool isStoredFilters = true;
			bool isFilterCondition = true;
			bool isGroupHeaders = true;
			bool isFormatConditions = true;
			bool isDropDownCalendar = true;
			bool isGroups = true;
			bool isWorkingHourSchema = true;
			// None means every section is restored. Any other value enables only the sections
			// whose bits are set; for example, Fields | Groups restores those two sections and
			// leaves all other state untouched.
			if(pm != PersistenceMode.None)
			{
				isFields = (pm & PersistenceMode.Fields) != 0;
				isInternalImageSource = (pm & PersistenceMode.InternalImageList) != 0;
				isAppearanceProps = (pm & PersistenceMode.AppearanceProperties) != 0;
				isOtherProps = (pm & PersistenceMode.OtherProperties) != 0;
				isStoredFilters = (pm & PersistenceMode.StoredFilters) != 0;
				isFilterCondition = (pm & PersistenceMode.FilterCondition) != 0;
				isGroupHeaders = (pm & PersistenceMode.GroupHeaderTotals) != 0;
				isFormatConditions= (pm & PersistenceMode.FormatConditions) != 0;
				isDropDownCalendar = (pm & PersistenceMode.DropDownCalendar) != 0;
				isGroups = (pm & PersistenceMode.Groups) != 0;
				isWorkingHourSchema = (pm & PersistenceMode.WorkingHourSchema) != 0;
			}
			if(isFields)
			{
				Janus.Windows.Common.Layouts.PropertyValue psFields = reader[Strings.GetString("\u001C3?6>)")];
				// The collection is replaced even when the key is missing, so a layout without
				// fields leaves an empty collection rather than the previous one. Groups, schema,
				// totals, stored filters and format conditions follow the same rule.
				this.fields = new TimeLineFieldCollection(this);
				if(psFields != null)
					psFields.DeserializeObject(this.fields);
			}
			if(isGroups)
			{
				Janus.Windows.Common.Layouts.PropertyValue psGroup = reader[Strings.GetString("\u001D(5/*)")];
				this.groups = new TimeLineGroupCollection(this);
				if(psGroup != null)
					psGroup.DeserializeObject(this.groups);
			}
			if(isWorkingHourSchema)
			{
				Janus.Windows.Common.Layouts.PropertyValue psSchema = reader[Strings.GetString("\r5(134=\u00125/(\t92?7;")];
				this.schema = new WorkingHoursSchema(this);
				if(psSchema != null)
					psSchema.DeserializeObject(this.schema);
			}
			if(isGroupHeaders)
			{
				Janus.Windows.Common.Layouts.PropertyValue psGroupHeader = reader[Strings.GetString("\u001D(5/*\u0012?;>?(\u000E5.;6)")];
				this.groupHeaderTotals = new TimeLineGroupHeaderTotalCollection(this);
				if(psGroupHeader != null)
					psGroupHeader.DeserializeObject(this.groupHeaderTotals);
			}
			if(isStoredFilters)
			{
				Janus.Windows.Common.Layouts.PropertyValue psStoredFilter = reader[Strings.GetString("\t.5(?>\u001C36.?()")];
				this.storedFilters = new TimeLineStoredFilterCollection(this);
				if(psStoredFilter != null)
					reader.DeserializeObject(Strings.GetString("\t.5(?>\u001C36.?()"),this.storedFilters);
			}
			// Stored filters are restored before this block, so when both flags are set the
			// fallback loop scans the restored list.
			if(isFilterCondition)
			{
				Janus.Windows.Common.Layouts.PropertyValue psFilterCondition = reader[Strings.GetString("\u001C36.?(\u001954>3.354")];
				if(psFilterCondition != null)
				{
					// The owner is assigned before deserializing, and OnFilterConditionChanged is
					// raised once the condition is filled.
					this.filterCondition = new TimeLineFilterCondition();
					this.filterCondition.FilterCondition.Owner = this;
					psFilterCondition.DeserializeObject((TimeLineFilterCondition)this.filterCondition);
					OnFilterConditionChanged();
				}
				else
				{
					// With no saved condition, the first active stored filter becomes the current
					// filter. If none is active, the existing filterCondition is kept.
					foreach(TimeLineStoredFilter sf in this.storedFilters)
						if(sf.IsActive())
						{
							this.filterCondition = sf;
							break;
						}
				}
			}
			// The image list, appearance and scalar properties are restored before the format
			// conditions and the calendar.
			if(isInternalImageSource)
				this.DeserializeInternalImageSource(reader);
			if(isAppearanceProps)
				this.DeserializeAppearanceProperties(reader);
			if(isOtherProps)
				this.DeserializeOtherProperties(reader);
			if(isFormatConditions)
			{
				Janus.Windows.Common.Layouts.PropertyValue psFormatCondition = reader[Strings.GetString("\u001C5(7;.\u001954>3.354)")];
				this.formatConditions = new TimeLineFormatConditionCollection(this);
				if(psFormatCondition != null)
					psFormatCondition.DeserializeObject(this.formatConditions);
			}
			if(isDropDownCalendar)
			{
				Janus.Windows.Common.Layouts.PropertyValue psCalendar = reader[Strings.GetString("\u001E(5*\u001E5-4\u0019;6?4>;(")];
				// The calendar object is filled in place, not recreated; a missing key leaves it
				// unchanged.
				if(psCalendar != null)
					psCalendar.DeserializeObject( this.dropDownCalendar );
			}
			this.isRestoringLayout = false;
		}

		private void SerializeGroupsCollectionTime(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			// Written only when non-empty. Together with DeserializeCore recreating the
			// collection, zero groups still round-trips as an empty collection.
			if (this.groups.Count > 0)
				writer.AddValue( Strings.GetString("\u001D(5/*)"), this.groups );
		}

		private void SerializeSchemaCollection(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			// Written when either the exceptions list or the working-hours ranges have entries.
			if (this.schema.Exceptions.Count > 0 || this.schema.WorkingHoursRange.Count > 0)
				writer.AddValue( Strings.GetString("\r5(134=\u00125/(\t92?7;"), this.schema);
		}

		private void SerializeFieldsCollection(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			if (this.fields.Count > 0)
				writer.AddValue(Strings.GetString("\u001C3?6>)"), this.fields);
		}

		private void SerializeFormatConditionsCollection(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			if (this.formatConditions.Count > 0)
				writer.AddValue(Strings.GetString("\u001C5(7;.\u001954>3.354)"), this.formatConditions);
		}

		private void SerializeBottomStylesCollection(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			// Only the bottom item collection is written, under its own key; topItems is not
			// written here.
			if (this.bottomItems.Count > 0)
				writer.AddValue(Strings.GetString("\u0013.?7)"), this.bottomItems);
		}

		private void SerializeGroupHeadersFormatStylesCollection(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			if (this.groupHeaderTotals.Count > 0)
				writer.AddValue(Strings.GetString("\u001D(5/*\u0012?;>?(\u000E5.;6)"), this.groupHeaderTotals);
		}

		private void SerializeStoredFilters(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			if (this.storedFilters.Count > 0)
				writer.AddValue(Strings.GetString("\t.5(?>\u001C36.?()"), this.storedFilters);
		}

		private void SerializeFilterCondition(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			// Only a TimeLineFilterCondition is written. When the current filter is a stored
			// filter, nothing is written, and on restore DeserializeCore picks the first active
			// stored filter instead.
			if (this.filterCondition != null && this.filterCondition is TimeLineFilterCondition)
				writer.AddValue(Strings.GetString("\u001C36.?(\u001954>3.354"), filterCondition);
		}

		/// <summary>
		/// Each flag is tested independently and its section appended in a fixed order. Unlike
		/// DeserializeCore, None has no bits set and therefore writes nothing.
		/// </summary>
		internal void SerializeCore( Janus.Windows.Common.Layouts.JanusLayoutWriter writer, PersistenceMode mode )
		{
			if( ( mode & PersistenceMode.Fields ) != 0 )
				this.SerializeFieldsCollection( writer );          

			if( ( mode & PersistenceMode.Groups ) != 0 )
				this.SerializeGroupsCollectionTime( writer );          

			if( (mode & PersistenceMode.WorkingHourSchema) != 0)
				this.SerializeSchemaCollection( writer );  

			if( ( mode & PersistenceMode.GroupHeaderTotals ) != 0 )
				this.SerializeGroupHeadersFormatStylesCollection( writer );

			if( ( mode & PersistenceMode.StoredFilters ) != 0 )
				this.SerializeStoredFilters( writer );          

			if( ( mode & PersistenceMode.FilterCondition ) != 0 )
				this.SerializeFilterCondition( writer );

			if( ( mode & PersistenceMode.FormatConditions ) != 0 )
				this.SerializeFormatConditionsCollection( writer );  
            
			if( ( mode & PersistenceMode.InternalImageList ) != 0 )
				this.SerializeInternalImageSource( writer );          

			if( ( mode & PersistenceMode.AppearanceProperties ) != 0 )
				this.SerializeAppearanceProperties( writer );          
		
			if( ( mode & PersistenceMode.OtherProperties ) != 0 )
				this.SerializeOtherProperties( writer );          

			if( ( mode & PersistenceMode.DropDownCalendar ) != 0 )
				this.SerializeDropDownCalendar( writer );
		}
		#endregion

		#endregion

		private void DeserializeInternalImageSource(Janus.Windows.Common.Layouts.JanusLayoutReader reader)
		{
			// A new ImageList is always created, and each property is read with the fresh list's
			// current value passed as the fallback default.
			if(this.imageList != null)
				this.imageList = null;

			this.imageList = new ImageList();
			this.imageList.ColorDepth = (System.Windows.Forms.ColorDepth)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString(""), typeof(System.Windows.Forms.ColorDepth),this.imageList.ColorDepth);
			this.imageList.ImageSize = (System.Drawing.Size)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString(""), typeof(System.Drawing.Size),this.imageList.ImageSize);
			this.imageList.ImageStream = (System.Windows.Forms.ImageListStreamer)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString(""), typeof(System.Windows.Forms.ImageListStreamer),this.imageList.ImageStream);
			this.imageList.TransparentColor = (System.Drawing.Color)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString(""), typeof(System.Drawing.Color),this.imageList.TransparentColor);
		}

		private void SerializeInternalImageSource(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			// Nothing is written when there is no list or it holds no images. The reader then
			// leaves the new list at its defaults.
			if(this.imageList != null && this.imageList.Images.Count > 0)
			{
				writer.AddValue(Strings.GetString(""), this.imageList.ColorDepth);
				writer.AddValue(Strings.GetString(""), this.imageList.ImageSize);
				writer.AddValue(Strings.GetString(""), this.imageList.ImageStream);
				writer.AddValue(Strings.GetString(""), this.imageList.TransparentColor);
			}
		}

		/// <summary>
		/// Each read passes the same default that SerializeOtherProperties compares against before
		/// writing, so an omitted key restores the default; for example, a missing group row height
		/// becomes 120. isLoading is cleared while the values are read and set to true at the end.
		/// </summary>
		private void DeserializeOtherProperties(Janus.Windows.Common.Layouts.JanusLayoutReader reader)
		{
			this.isLoading = false;
			this.acceptsTab = (bool)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u001B99?*.)\u000E;8"), typeof(bool), true);
			this.allowItemDrag = (AllowItemDrag)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u001B665-\u0013.?7\u001E(;="),typeof(AllowItemDrag), Janus.Windows.TimeLine.AllowItemDrag.All);
			this.allowDropDownNavigator = (bool)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u001E(5*\u001E5-4\u0014;,3=;.5("), typeof(bool), true);
			this.allowedit = (bool)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u001B665-\u001F>3."), typeof(bool), true);
			this.firstDayOfWeek = (DayOfWeek)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u001C3().\u001E;#\u0015<\r??1"), typeof(DayOfWeek), DayOfWeek.Sunday);
			this.hideselection = (HideSelection)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u00123>?\t?6?9.354"), typeof(HideSelection), Janus.Windows.TimeLine.HideSelection.HighlightInactive);
			this.imageSource = (ImageSource)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u00137;=?\t5/(9?"), typeof(ImageSource), Janus.Windows.TimeLine.ImageSource.ExternalImageList);
			this.imageMember = (string)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u0013.?7)\n(?<3\""), typeof(string), String.Empty);
			this.imageListMember = (string)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u0013.?7)\t/<<3\""), typeof(string), String.Empty);
			// The defaults are one month after DateTime.MinValue and one year before
			// DateTime.MaxValue. These are plain field assignments, so firstDate is not re-clamped
			// against the restored range.
			this.minDate = (DateTime)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u001734\u001E;.?"), typeof(DateTime), DateTime.MinValue.AddMonths(1));
			this.maxDate = (DateTime)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u0017;\"\u001E;.?"), typeof(DateTime), DateTime.MaxValue.AddYears(-1));
			this.forceDropOnIntervals = (bool)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u001C5(9?\u001E(5*\u00154\u00134.?(,;6)"), typeof(bool), true);
			// MouseWheelBehavior, VerticalScrollBar and TimescaleTiers are assigned through their
			// properties and so run their setters. The other values here go straight to fields.
			this.MouseWheelBehavior = (Janus.Windows.TimeLine.MouseWheelBehavior)(Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u00175/)?\r2??6\u0018?2;,35("), typeof(Janus.Windows.TimeLine.MouseWheelBehavior), Janus.Windows.TimeLine.MouseWheelBehavior.Automatic));
			this.VerticalScrollBar = (Janus.Windows.TimeLine.VerticalScrollBar)(Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u000C?(.39;6\t9(566\u0018;("), typeof(Janus.Windows.TimeLine.VerticalScrollBar), Janus.Windows.TimeLine.VerticalScrollBar.Automatic));
			this.firstDayOfWeekRuleType = (CalendarWeekRule)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\r??1\u0008/6?"), typeof(CalendarWeekRule), CalendarWeekRule.FirstDay);
			this.formatString = (string)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u0003?;(\u000E?\"."), typeof(string), Strings.GetString("\u0003?;("));
            this.itemToolTip = (ItemToolTip)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("!5&8>4/,/5"), typeof(ItemToolTip), Janus.Windows.TimeLine.ItemToolTip.UseToolTipText);
			this.TimescaleTiers = (Janus.Windows.TimeLine.TimescaleTiers)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u000E37?)9;6?\u000E3?()"), typeof(Janus.Windows.TimeLine.TimescaleTiers), Janus.Windows.TimeLine.TimescaleTiers.TwoTiers);
			// Each timescale is rebuilt with a default font before its saved state, if any, is
			// applied over it.
			this.dayScale = new Timescale(this, new Font(Strings.GetString("\u000E;257;"),8), TimeLineInterval.Day );
			Janus.Windows.Common.Layouts.PropertyValue pVDayScale = reader[Strings.GetString("\u00185..57\u000E3?(").ToString()];
			if(pVDayScale != null)
				pVDayScale.DeserializeObject(this.dayScale);
			this.week = new Timescale(this, new Font(Strings.GetString("\u000E;257;"),8), TimeLineInterval.Week );
			Janus.Windows.Common.Layouts.PropertyValue pVWeek = reader[Strings.GetString("\u00173>>6?\u000E3?(").ToString()];
			if(pVWeek != null)
				pVWeek.DeserializeObject(this.week);
			this.month = new Timescale(this, new Font(Strings.GetString("\u000E;257;"),8), TimeLineInterval.Month );
			Janus.Windows.Common.Layouts.PropertyValue pVMonth = reader[Strings.GetString("\u000E5*\u000E3?(").ToString()];
			if(pVMonth != null)
				pVMonth.DeserializeObject(this.month);
			// Runs only after all three timescales have been rebuilt and restored.
			this.InitializeScaleValuesFormats();
			// The working day defaults to 8:00 to 17:00, matching what
			// ShouldSerializeWorkStartTime and ShouldSerializeWorkEndTime are used to skip.
			this.workStartTime = (TimeSpan)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\r5(1\t.;(.\u000E37?"), typeof(TimeSpan), new TimeSpan(8,0,0));
			this.workEndTime = (TimeSpan)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\r5(1\u001F4>\u000E37?"), typeof(TimeSpan), new TimeSpan(17,0,0));
			// The same combined value is built in SerializeOtherProperties for its comparison, so
			// both sides must stay identical.
			DayOfWeek weekDaysMaskV = (DayOfWeek.Monday | DayOfWeek.Tuesday | DayOfWeek.Wednesday | DayOfWeek.Thursday | DayOfWeek.Friday);
			this.weekDaysMask = (DayOfWeek)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\r5(1\r??1"), typeof(DayOfWeek), weekDaysMaskV);
			this.groupByRowHeight = (bool)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u001B665-\u001F\"*;4>\u00085-\u0012?;>?("), typeof(bool), true);
			this.groupMode = (GroupMode)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u00085-\u0012?;>?(\u001D(5/*\u00175>?"), typeof(GroupMode), GroupMode.Default);
			this.groupRowHeight = (int)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u00085-\u0012?;>?(\r3>.2"), typeof(int), 120);
			this.groupItemsInTwoRows = (bool)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\t25-\u0016;).\u001D(5/*\u001B)\u00085-\u0012?;>?("), typeof(bool), false);
			this.automaticUpperStyle = (bool)Janus.Windows.Common.Layouts.JanusLayoutReader.GetPropertyValue(reader, Strings.GetString("\u0017/6.3\t?6?9."), typeof(bool), true);
			this.isLoading = true;
		}

		/// <summary>
		/// Writes each value only when it differs from the default DeserializeOtherProperties falls
		/// back to. Changing a default means changing both methods, or old layouts restore
		/// different values.
		/// </summary>
		private void SerializeOtherProperties(Janus.Windows.Common.Layouts.JanusLayoutWriter writer)
		{
			if(this.AcceptsTab != true)
				writer.AddValue(Strings.GetString("\u001B99?*.)\u000E;8"), this.acceptsTab);
			if(this.AllowItemDrag != Janus.Windows.TimeLine.AllowItemDrag.All)
				writer.AddValue(Strings.GetString("\u001B665-\u0013.?7\u001E(;="), this.allowItemDrag);
			if(this.allowDropDownNavigator != true)
				writer.AddValue(Strings.GetString("\u001E(5*\u001E5-4\u0014;,3=;.5("), this.allowDropDownNavigator);
			if(this.AllowEdit != true)
				writer.AddValue(Strings.GetString("\u001B665-\u001F>3."), this.allowedit);
			if(this.firstDayOfWeek != DayOfWeek.Sunday)
				writer.AddValue(Strings.GetString("\u001C3().\u001E;#\u0015<\r??1"), this.firstDayOfWeek);
			if(this.hideselection != Janus.Windows.TimeLine.HideSelection.HighlightInactive)
				writer.AddValue(Strings.GetString("\u00123>?\t?6?9.354"), this.hideselection);
			if(this.imageSource != Janus.Windows.TimeLine.ImageSource.ExternalImageList)
				writer.AddValue(Strings.GetString("\u00137;=?\t5/(9?"), this.imageSource);
			if(this.imageMember != String.Empty)
				writer.AddValue(Strings.GetString("\u0013.?7)\n(?<3\""), this.imageMember);
			if(this.imageListMember != String.Empty)
				writer.AddValue(Strings.GetString("\u0013.?7)\t/<<3\""), this.imageListMember);
			// The min and max dates defer to their ShouldSerialize methods instead of an inline
			// comparison.
			if(ShouldSerializeMinDate() == true )
				writer.AddValue(Strings.GetString("\u001734\u001E;.?"), this.minDate);
			if(ShouldSerializeMaxDate() == true)
				writer.AddValue(Strings.GetString("\u0017;\"\u001E;.?"), this.maxDate);
			if(this.MouseWheelBehavior != Janus.Windows.TimeLine.MouseWheelBehavior.Automatic)
				writer.AddValue(Strings.GetString("\u00175/)?\r2??6\u0018?2;,35("), this.MouseWheelBehavior);
			if(this.VerticalScrollBar != Janus.Windows.TimeLine.VerticalScrollBar.Automatic)
				writer.AddValue(Strings.GetString("\u000C?(.39;6\t9(566\u0018;("), this.VerticalScrollBar);
			if(this.firstDayOfWeekRuleType != CalendarWeekRule.FirstDay)
				writer.AddValue(Strings.GetString("\r??1\u0008/6?"), this.firstDayOfWeekRuleType);
			// Compared against the same string DeserializeOtherProperties uses as its default.
			if(this.formatString != Strings.GetString("\u0003?;("))
				writer.AddValue(Strings.GetString("\u0003?;(\u000E?\"."), this.formatString);
			if(this.forceDropOnIntervals != true )
				writer.AddValue(Strings.GetString("\u001C5(9?\u001E(5*\u00154\u00134.?(,;6)"), this.forceDropOnIntervals);
            if (timescaleTiers != TimescaleTiers.TwoTiers)
                writer.AddValue(Strings.GetString("\u000E37?)9;6?\u000E3?()"), this.timescaleTiers);
            // Each timescale is written only when HasChanges reports changes. Otherwise the reader
            // keeps its freshly built default scale.
            if (this.dayScale.HasChanges())
                writer.AddValue(Strings.GetString("\u00185..57\u000E3?("), this.dayScale);
            if (this.week.HasChanges())
                writer.AddValue(Strings.GetString("\u00173>>6?\u000E3?("), this.week);
            if (this.month.HasChanges())
                writer.AddValue(Strings.GetString("\u000E5*\u000E3?("), this.month);
            if (this.ItemToolTip != Janus.Windows.TimeLine.ItemToolTip.UseToolTipText)
				writer.AddValue(Strings.GetString("!5&8>4/,/5"), this.itemToolTip);
			if(this.ShouldSerializeWorkStartTime()==true)
				writer.AddValue(Strings.GetString("\r5(1\t.;(.\u000E37?"), this.workStartTime);
			if(this.ShouldSerializeWorkEndTime()==true)
				writer.AddValue(Strings.GetString("\r5(1\u001F4>\u000E37?"), this.workEndTime);
			DayOfWeek weekDaysMaskV = (DayOfWeek.Monday | DayOfWeek.Tuesday | DayOfWeek.Wednesday | DayOfWeek.Thursday | DayOfWeek.Friday);
			// Skipped only when the mask equals the weekday value built on the line above.
			if(this.weekDaysMask != weekDaysMaskV)
				writer.AddValue(Strings.GetString("\r5(1\r??1"), this.weekDaysMask);
			if(this.groupByRowHeight != true)
				writer.AddValue(Strings.GetString("\u001B665-\u001F\"*;4>\u00085-\u0012?;>?("), this.groupByRowHeight);
			if(this.groupMode != GroupMode.Default)
				writer.AddValue(Strings.GetString("\u00085-\u0012?;>?(\u001D(5/*\u00175>?"), this.groupMode);
			// 120 is the reader's default, so only other heights are written.
			if(this.groupRowHeight != 120)
				writer.AddValue(Strings.GetString("\u00085-\u0012?;>?(\r3>.2"), this.groupRowHeight);
			if(this.groupItemsInTwoRows != false)
				writer.AddValue(Strings.GetString("\t25-\u0016;).\u001D(5/*\u001B)\u00085-\u0012?;>?("), this.groupItemsInTwoRows);
			if(this.automaticUpperStyle != true)
				writer.AddValue(Strings.GetString("\u0017/6.3\t?6?9."), this.automaticUpperStyle);
		}

		/// <summary>
		/// Unlike the other writers, this one has no emptiness or default check. The calendar is
		/// always written when its flag is set.
		/// </summary>
		private void SerializeDropDownCalendar( Janus.Windows.Common.Layouts.JanusLayoutWriter writer )
		{
			writer.AddValue(Strings.GetString("\u001E(5*\u001E5-4\u0019;6?4>;("), this.dropDownCalendar );
		}
	}
}
