using System.Collections;

using Janus.Windows.Common.Layouts;

namespace Janus.Windows.TimeLine
{
   /// <summary>
   /// Represents a collection of TimeLineHourRange objects.
   /// </summary>
   public class TimeLineHourRangeCollection: CollectionBase, IJanusXmlLayoutsSupport
   {
      private const string NODE_ELEMENT = JanusTimeLine.HourRange;

      private ITimeLineHourRange _owner = null;

      /// <exclude />
      private TimeLineHourRangeCollection()
      { 
      }
      /// <exclude />
      internal TimeLineHourRangeCollection(ITimeLineHourRange owner)
      {
         this._owner = owner;
      }

      /// <summary>
      /// Gets the TimeLine instance owner of this collection.
      /// </summary>
      public TimeLine TimeLine
      {
         get 
         {
            if(_owner != null)
               return this._owner.TimeLine;
            else
               return null;
         }
      }

      /// <exclude />
      string IJanusXmlLayoutsSupport.Identifier
      {
         get { return null; }
      }

      /// <exclude />
      bool IJanusXmlLayoutsSupport.IsCollection
      {
         get { return true; }
      }

      /// <exclude />
      void IJanusXmlLayoutsSupport.Deserialize(JanusLayoutReader info)
      {
         this.Clear();
         int i = 0;
         PropertyValue pv = info[NODE_ELEMENT + i];
         while (pv != null)
         {
            TimeLineHourRange item = new TimeLineHourRange();
            this.InnerList.Add(item);
            item.owner = this._owner;
            item.index = i;
            i++;
            pv = info[NODE_ELEMENT + i];
         }
         
         i = 0;
         pv = info[NODE_ELEMENT + i];
         while (pv != null)
         {
            pv.DeserializeObject(this[i]);

            i++;
            pv = info[NODE_ELEMENT + i];
         }

      }

      /// <exclude />
      void IJanusXmlLayoutsSupport.Serialize(JanusLayoutWriter info)
      {
         int i = 0;

         foreach (TimeLineHourRange item in this)
         {
            info.AddValue(NODE_ELEMENT + i, item);
            i++;
         }
      }

      /// <summary>
      /// Adds a TimeLineHourRange to this collection.
      /// </summary>
      /// <param name="hourRange">An object of type <see cref="TimeLineHourRange"/>.</param>
      public void Add(TimeLineHourRange hourRange)
      {
         hourRange.owner = this._owner;
         this.List.Add(hourRange);
         invalidate();
      }

      /// <summary>
      /// Adds a range of TimeLineHourRange objects.
      /// </summary>
      /// <param name="hourRanges">A array of <see cref="TimeLineHourRange"/> objects.</param>
      public void AddRange(TimeLineHourRange[] hourRanges)
      {
         foreach (TimeLineHourRange hour in hourRanges)
         {
            hour.owner = this._owner;
            this.List.Add(hour);
         }
         invalidate();
      }

      /// <summary>
      /// Removes a TimeLineHourRange object from this collection.
      /// </summary>
      /// <param name="hourRange">The <see cref="TimeLineHourRange"/> object to remove from this collection.</param>
      public void Remove(TimeLineHourRange hourRange)
      {
         hourRange.owner = null;
         this.List.Remove(hourRange);
         invalidate();
      }

      /// <exclude />
      protected override void OnClearComplete()
      {
         base.OnClearComplete();
         invalidate();
      }

      /// <summary>
      /// Gets a <see cref="TimeLineHourRange"/> object located at the specified index.
      /// </summary>
      public TimeLineHourRange this[int index]
      {
         get { return (TimeLineHourRange)this.List[index]; }
      }

      /// <summary>
      /// Gets a <see cref="TimeLineHourRange"/> object located at the specified key.
      /// </summary>
      public TimeLineHourRange this[string key]
      {
         get 
         {
            foreach (TimeLineHourRange hour in this.List)
            {
               if (hour.Key == key) return hour;
            }
            throw new System.ArgumentOutOfRangeException("" + key + "");
         }
      }
      
      /// <exclude />
      internal TimeLineFormatStyle AddToStyle(TimeLineFormatStyle style)
      {
         foreach (TimeLineHourRange hour in this.List)
         {
            style = style.Add(hour.FormatStyle);
         }
         return style;   
      }

      /// <exclude />
      internal TimeLineHourRangeCollection getRangesForDayOfWeek(DayOfWeek dayOfWeek)
      {
         TimeLineHourRangeCollection col = new TimeLineHourRangeCollection(this._owner);
         foreach (TimeLineHourRange hour in this.List)
         {
            if((hour.DayOfWeek & dayOfWeek) != 0)
               col.Add(hour);
         }
         return col;
      }
      
      /// <exclude />
      internal void invalidate()
      {
         if (this.TimeLine != null) this.TimeLine.Invalidate();
      }
   }
}
