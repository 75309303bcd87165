/*
 * Describes one working-hour range: a set of days, a start and end time of day, a working-time
 * flag, an optional format style and a tag. Setters that change a value report it through the
 * owner's InvalidateWorkingTime, but Tag changes are not reported. Layout saving writes only
 * values that differ from their defaults (empty key, Monday, 08:00, 17:00, working time true), and
 * loading puts those same defaults back for missing entries. The format style is created on first
 * use and points back to this range through its owner field; Clone copies it and points the copy
 * at the new range.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using Design=Janus.Windows.TimeLine.Design;
using Janus.Windows.Common.Layouts;

namespace Janus.Windows.TimeLine
{
   /// <summary>
   /// Defines a range of time to be used as part of the working hour.
   /// </summary>
   [TypeConverter(typeof(Design.HourRangeConverter))]
   public class TimeLineHourRange: ITimeLineFormatStyle, IJanusXmlLayoutsSupport
   {
      private string key;
      private DayOfWeek dayOfWeek;
      private TimeSpan startTime;
      private TimeSpan endTime;
      private TimeLineFormatStyle formatStyle;
      private object tag;
      private bool isWorkingTime;
      /// <summary>
      /// Position of this range in its collection, set by the collection when it loads a layout.
      /// </summary>
      internal int index;
      /// <summary>
      /// Gets change notices and provides the TimeLine; while null, changes reach no control.
      /// </summary>
      internal ITimeLineHourRange owner;

      /// <exclude />
      string IJanusXmlLayoutsSupport.Identifier
      {
         // The key names this range in saved layouts.
         get { return key; }
      }

      /// <exclude />
      bool IJanusXmlLayoutsSupport.IsCollection
      {
         get { return false; }
      }


      /// <exclude />
      void IJanusXmlLayoutsSupport.Deserialize(JanusLayoutReader info)
      {
         // Each default below matches the value that Serialize leaves out, so a range saved with
         // defaults loads back the same.
         key = (string)JanusLayoutReader.GetPropertyValue(info, JanusTimeLine.Key, typeof(string), string.Empty);
         formatStyle = (TimeLineFormatStyle)JanusLayoutReader.GetPropertyValue(info, JanusTimeLine.FormatStyle, typeof(TimeLineFormatStyle), null);
         // A loaded style is pointed back at this range so its owner checks work.
         if (formatStyle != null) formatStyle.owner = this;
         // DayOfWeek here is the TimeLine namespace's enum, used as flags, not System.DayOfWeek.
         dayOfWeek = (DayOfWeek)JanusLayoutReader.GetPropertyValue(info, JanusTimeLine.DayOfWeek, typeof(DayOfWeek), Janus.Windows.TimeLine.DayOfWeek.Monday);
         startTime = (TimeSpan)JanusLayoutReader.GetPropertyValue(info, JanusTimeLine.StartTime, typeof(TimeSpan), new TimeSpan(8, 0, 0));
         endTime = (TimeSpan)JanusLayoutReader.GetPropertyValue(info, JanusTimeLine.EndTime, typeof(TimeSpan), new TimeSpan(17, 0, 0));
         isWorkingTime = (bool)JanusLayoutReader.GetPropertyValue(info, JanusTimeLine.IsWorkingTime, typeof(bool), true);
         string tagValue = (string)JanusLayoutReader.GetPropertyValue(info, JanusTimeLine.TagValue, typeof(string), null);
         // The tag is stored as text; a saved type name lets it be turned back into that type.
         if (tagValue != null)
         {
            string tagType = (string)JanusLayoutReader.GetPropertyValue(info, JanusTimeLine.TagType, typeof(string), null);
            if (tagType != null)
            {
               // Any exception while resolving the type or converting the text leaves the raw
               // string as the tag.
               try
               {
                  Type tagRealType = Type.GetType(tagType);
                  tag = PropertyValue.ConvertValue(tagValue, tagRealType);
               }
               catch
               {
                  tag = tagValue;
               }
            }
            else
            {
               // With no saved type name the tag comes back as a plain string.
               tag = tagValue;
            }
         }
         else
         {
            tag = null;
         }
      }

      void IJanusXmlLayoutsSupport.Serialize(JanusLayoutWriter info)
      {
         // Only values that differ from their defaults are written; Deserialize supplies the rest.
         if (this.key != string.Empty) info.AddValue(JanusTimeLine.Key, this.key);
         if (this.dayOfWeek != Janus.Windows.TimeLine.DayOfWeek.Monday) info.AddValue(JanusTimeLine.DayOfWeek, this.dayOfWeek);
         if ((this.formatStyle != null) && (!this.formatStyle.isEmpty()))  info.AddValue(JanusTimeLine.FormatStyle, this.formatStyle);
         if (this.ShouldSerializeStartTime()) info.AddValue(JanusTimeLine.StartTime, this.startTime);
         if (this.ShouldSerializeEndTime()) info.AddValue(JanusTimeLine.EndTime, this.endTime);
         if (this.isWorkingTime != true) info.AddValue(JanusTimeLine.IsWorkingTime, this.isWorkingTime);
         // Non-string tags are written with their full type name, which Deserialize uses to
         // convert the value back.
         if (tag != null)
         {
            if (tag.GetType() != typeof(string)) info.AddValue(JanusTimeLine.TagType, tag.GetType().FullName);
            if (tag.GetType().IsEnum)
            {

               int value = (int)tag;
               info.AddValue(JanusTimeLine.TagValue, tag);
               return;
            }
            if (tag.GetType() != typeof(string)) info.AddValue(JanusTimeLine.TagType, tag.GetType().FullName);
            info.AddValue(JanusTimeLine.TagValue, tag);
         }

      }

      /// <summary>
      /// Gets or sets the key used to identify this object in a collection.
      /// </summary>
      [DefaultValue("")]
      [Description("The key used to identify an object in a colletion.")]
      public string Key
      {
         get { return this.key; }
         set { this.key = value; }
      }

      /// <exclude />
      internal TimeLineHourRange Clone()
      {
         // The copy has no owner and index 0, so changes to it notify nothing until it is added to
         // a collection; the tag object is shared, not copied.
         TimeLineHourRange copy = new TimeLineHourRange();
         copy.dayOfWeek = this.dayOfWeek;
         copy.endTime = this.endTime;
         if (formatStyle != null)
         {
            copy.formatStyle = this.formatStyle.Clone();
            copy.formatStyle.owner = copy;
         }
         copy.key = this.key;
         copy.startTime = this.startTime;
         copy.isWorkingTime = this.isWorkingTime;
         copy.tag = this.tag;
         return copy;
      }

      /// <summary>
      /// Indicates the day of week where this hour range occurs.
      /// </summary>
      [
         Editor(typeof(Design.FlagsEnumEditor), typeof(UITypeEditor)),
         DefaultValue(Janus.Windows.TimeLine.DayOfWeek.Monday),
         TypeConverter(typeof(Design.FlagsEnumConverter))
      ]
      public DayOfWeek DayOfWeek
      {
         get { return this.dayOfWeek; }
         set
         {
            // Each setter compares first, so assigning the current value does not invalidate.
            if (this.dayOfWeek != value)
            {
               this.dayOfWeek = value;
               this.invalidate();
            }
         }
      }

      /// <summary>
      /// Gets or sets the starting time of this hour range.
      /// </summary>
      [Description("Specifies the minimum time for the rows that will be formatted.")]
      public TimeSpan StartTime
      {
         get { return this.startTime; }
         set
         {
            if (this.startTime != value)
            {
               this.startTime = value;
               this.invalidate();
            }
         }
      }
      /// <exclude />
      public bool ShouldSerializeStartTime()
      {
         // The default start is 08:00; any other value is saved.
         return !this.startTime.Equals(new TimeSpan(8,0,0));
      }
      /// <exclude />
      public void ResetStartTime()
      {
         // Resets through the property so the owner is notified of the change.
         if (this.ShouldSerializeStartTime()) this.StartTime = new TimeSpan(8, 0, 0);
      }
      /// <summary>
      /// Gets or sets the ending time of this hour range.
      /// </summary>
      [Description("Specifies the maximum time for the rows that will be formatted.")]
      public TimeSpan EndTime
      {
         get { return this.endTime; }
         set
         {
            if (this.endTime != value)
            {
               this.endTime = value;
               this.invalidate();
            }
         }
      }
      /// <exclude />
      public bool ShouldSerializeEndTime()
      {
         // The default end is 17:00; any other value is saved.
         return !this.endTime.Equals(new TimeSpan(17, 0, 0));
      }
      /// <exclude />
      public void ResetEndTime()
      {
         if (this.ShouldSerializeEndTime()) this.EndTime = new TimeSpan(17, 0, 0);
      }

      /// <summary>
      /// Gets the TimeLineFormatStyle object to be used to format this hour range.
      /// </summary>
      [Description("The TimeLineFormatStyle object used to draw the background of the TimeLine in the specified hour range.")]
      [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
      [TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
      public TimeLineFormatStyle FormatStyle
      {
         get 
         {
            // Reading FormatStyle creates an empty style if there is none, so the getter never
            // returns null.
            if (formatStyle == null)
               this.formatStyle = new TimeLineFormatStyle(this, PredefinedStyle.None);
            return this.formatStyle; 
         }
      }

      /// <summary>
      /// Used to indicate if this hour range should be considered as working time.
      /// </summary>
      [DefaultValue(true)]
      [Description("Specifies whether this hour range should be consider as working time.")]
      [Localizable(true)]
      public bool IsWorkingTime
      {
         get { return this.isWorkingTime; }
         set 
         { 
            if (this.isWorkingTime != value)
            {
               this.isWorkingTime = value;
               this.invalidate();
            }
         }
      }

      /// <summary>
      /// Gets or sets extra information about this object.
      /// </summary>
      [Browsable(false)]
      public object Tag
      {
         get { return this.tag; }
         set
         {
            // Changing Tag does not invalidate, since the tag is not used for drawing here.
            if (this.tag != value)
            {
               this.tag = value;
            }
         }
      }

      /// <exclude />
      public void ResetFormatStyle()
      {
         // Going through the property creates a style first if there is none.
         this.FormatStyle.Reset();
      }
      /// <exclude />
      public bool ShouldSerializeFormatStyle()
      {
         if (this.formatStyle == null) return false;
         // An empty style owned by this range is not saved; a style with another owner is always
         // saved.
         if ((this.formatStyle.owner == this) && this.formatStyle.isEmpty()) return false;
         return true;
      }

      /// <exclude />
      private void invalidate()
      {
         // Without an owner, changes are not passed on.
         if (this.owner != null) this.owner.InvalidateWorkingTime();
      }

      TimeLine ITimeLineFormatStyle.TimeLine
      {
         get
         {
            if (this.owner != null)
               return this.owner.TimeLine;
            else
               return null;
         }
      }
   }
}
