/*
 * Holds a timeline's group-header totals and keeps each item's collection link and position index
 * in step with the list. Adds through CollectionBase's List run OnInsertComplete, which links the
 * item, sets its index and redraws the owning control. Removal unlinks the item in OnRemove and
 * renumbers the rest in OnRemoveComplete, and Clear unlinks every item and sets each index to -1.
 * Layout persistence writes items under the element name plus a running number, and reading walks
 * those numbers in the same order.
 */
using System;
using System.Collections;

using Janus.Windows.Common.Layouts;

namespace Janus.Windows.TimeLine
{
   /// <exclude />
   public class TimeLineGroupHeaderTotalCollection : CollectionBase, IJanusXmlLayoutsSupport, ITimeLineOwner
   {
      private const string NODE_ELEMENT = JanusTimeLine.GroupHeaderTotal;

      /// <exclude />
      internal TimeLine timeLine;

      #region IJanusXmlLayoutsSupport Members

      string IJanusXmlLayoutsSupport.Identifier
      {
         get { return null; }
      }

      bool IJanusXmlLayoutsSupport.IsCollection
      {
         get { return true; }
      }


      void IJanusXmlLayoutsSupport.Deserialize(JanusLayoutReader reader)
      {
         int i = 0;
         // Entries are looked up as the element name plus 0, 1, 2 and so on, and the loop ends at
         // the first number with no value.
         PropertyValue item = reader[NODE_ELEMENT + i];
         while (item != null)
         {
            TimeLineGroupHeaderTotal groupHeaderTotal = new TimeLineGroupHeaderTotal();
            // Adding through List runs OnInsertComplete, so the item is linked and indexed before
            // its stored properties are applied.
            this.List.Add(groupHeaderTotal);

            // The item is linked to this collection before DeserializeObject applies its stored
            // properties.
            groupHeaderTotal.setCollection(this);
            item.DeserializeObject(groupHeaderTotal);

            i++;
            item = reader[NODE_ELEMENT + i];
         }
      }


      void IJanusXmlLayoutsSupport.Serialize(JanusLayoutWriter writer)
      {
         int i = 0;

         foreach (TimeLineGroupHeaderTotal groupHeaderTotal in this)
         {
            // The running number gives the same names Deserialize reads, so item order survives a
            // save and load.
            writer.AddValue(NODE_ELEMENT + i, groupHeaderTotal);
            i++;
         }
      }

      #endregion

      internal TimeLineGroupHeaderTotalCollection(TimeLine timeLine)
      {
         this.timeLine = timeLine;
      }

      /// <summary>
      /// Gets the TimeLine control that owns this collection.
      /// </summary>
      public TimeLine TimeLine
      {
         get { return this.timeLine; }
      }

      /// <summary>
      /// Adds a new TimeLineGroupHeaderTotal.
      /// </summary>
      /// <param name="groupHeaderTotal">The TimeLineGroupHeaderTotal object to add.</param>
      public void Add(TimeLineGroupHeaderTotal groupHeaderTotal)
      {
         // Unlike AddRange, this makes no checks; the insert hooks still link the item, set its
         // index and redraw.
         this.List.Add(groupHeaderTotal);
      }

      /// <summary>
      /// Adds a range of group totals.
      /// </summary>
      /// <param name="groupHeaderTotals">An array containing the group totals to be added to this collection.</param>
      public void AddRange(TimeLineGroupHeaderTotal[] groupHeaderTotals)
      {
         // Each element is checked just before it is added, so an exception partway through leaves
         // the earlier elements in the collection.
         for (int i = 0; i < groupHeaderTotals.Length; i++)
         {
            TimeLineGroupHeaderTotal groupHeaderTotal = groupHeaderTotals[i];
            if (groupHeaderTotal == null)
               throw new ArgumentNullException();

            // An item that already belongs to a collection, this one or another, is rejected.
            if (groupHeaderTotal.getCollection() != null)
               throw new InvalidOperationException();

            if (!groupHeaderTotal.IsValidForThisTimeLine(this.timeLine))
               throw new ArgumentException();

            this.List.Add(groupHeaderTotal);
         }
      }

      /// <exclude />
      protected override void OnRemove(int index, Object value)
      {
         ((TimeLineGroupHeaderTotal)value).setCollection(null);
      }

      /// <exclude />
      protected override void OnRemoveComplete(int index, Object value)
      {
         // Removal shifts later items down, so every index is reset to its list position; removing
         // position 1 from [A, B, C] leaves C with index 1.
         this.updateGroupHeaderTotalIndices();
      }

      /// <exclude />
      private void updateGroupHeaderTotalIndices()
      {
         for (int index = 0; index < this.Count; index++)
         {
            this[index].index = index;
         }
      }

      /// <exclude />
      protected override void OnClear()
      {
         // Runs before the list is emptied, so the items can still be enumerated here; an index of
         // -1 marks an item that belongs to no collection.
         foreach (TimeLineGroupHeaderTotal groupHeaderTotal in this)
         {
            groupHeaderTotal.setCollection(null);
            groupHeaderTotal.index = -1;
         }
         this.invalidate();
      }

      /// <exclude />
      protected override void OnInsertComplete(int index, Object value)
      {
         ((TimeLineGroupHeaderTotal)value).setCollection(this);
         ((TimeLineGroupHeaderTotal)value).index = index;
         // The index given is the position the item was inserted at.
         this.invalidate();
      }

      /// <summary>
      /// Removes a group total.
      /// </summary>
      /// <param name="groupTotal">A TimeLineGroupHeaderTotal object to remove.</param>
      public void Remove(TimeLineGroupHeaderTotal groupTotal)
      {
         // List.Remove runs OnRemove and OnRemoveComplete, which unlink the item and renumber the
         // rest, and throws ArgumentException if the item is not in the list.
         this.List.Remove(groupTotal);
         groupTotal.index = -1;
         groupTotal.setCollection(null);
         this.invalidate();
      }

      /// <summary>
      /// Gets the TimeLineGroupHeaderTotal object at the specified position.
      /// </summary>
      public TimeLineGroupHeaderTotal this[int index]
      {
         get { return ((TimeLineGroupHeaderTotal)this.List[index]); }
      }

      /// <summary>
      /// Gets the TimeLineGroupHeaderTotal object with the specified key.
      /// </summary>
      public TimeLineGroupHeaderTotal this[string key]
      {
         get
         {
            foreach (TimeLineGroupHeaderTotal groupHeaderTotal in this)
            {
               // Keys are compared ignoring case, and the first match wins, so with duplicate keys
               // the earlier item is returned.
               if (String.Compare(groupHeaderTotal.Key, key, true) == 0)
                  return groupHeaderTotal;
            }
            // An unknown key throws instead of returning null.
            throw new ArgumentOutOfRangeException("" + key + "");
         }
      }

      /// <exclude />
      private void invalidate()
      {
         // Redraws the owning control after any change to the totals.
         this.timeLine.invalidate();
      }

      /// <summary>
      /// Returns the index of the specified total.
      /// </summary>
      /// <param name="groupHeaderTotal">The total instance.</param>
      /// <returns>An integer.</returns>
      public int IndexOf(TimeLineGroupHeaderTotal groupHeaderTotal)
      {
         // Reads InnerList, so no hooks run; returns -1 when the total is not in the collection.
         return this.InnerList.IndexOf(groupHeaderTotal);
      }
   }
}
