using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace BRIRODOR.Utility
{
    /// <summary>
    /// A binding list over SrcItems that shows the items whose IsMatch accepts Filter (all of them while
    /// Filter is empty). A BindingSource over it passes its Filter on here. Removing a shown item also
    /// removes it from SrcItems.
    /// </summary>
    public class FilteredBindingList<T> : BindingList<T>, IBindingListView where T : IFilterable
    {
        private List<T> srcItems = new List<T>();
        private string filter;

        public List<T> SrcItems
        {
            get { return srcItems; }
            set { srcItems = value ?? new List<T>(); applyFilter(); }
        }

        public string Filter
        {
            get { return filter; }
            set { filter = value; applyFilter(); }
        }

        private void applyFilter()
        {
            Items.Clear();
            foreach (T item in srcItems)
                if (string.IsNullOrEmpty(filter) || item.IsMatch(filter))
                    Items.Add(item);
            ResetBindings();
        }

        protected override void RemoveItem(int index)
        {
            srcItems.Remove(this[index]);
            base.RemoveItem(index);
        }

        public void RemoveFilter()
        {
            Filter = null;
        }

        public bool SupportsFiltering => true;

        public bool SupportsAdvancedSorting => false;

        public ListSortDescriptionCollection SortDescriptions => null;

        public void ApplySort(ListSortDescriptionCollection sorts)
        {
            throw new NotSupportedException();
        }
    }
}
