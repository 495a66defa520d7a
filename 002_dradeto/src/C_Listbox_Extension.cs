/*
 * Keeps a two-column DataTable of tag and display text for a WinForms ListBox, and offers
 * list-style add, insert, move, remove and sort operations on it. Inserting in the middle, moving
 * and sorting all rebuild the table the same way: snapshot it with C_CloneTable, clear the rows,
 * then import them back in the new order. While Sorted or SortedOnTag is on, adding, inserting and
 * editing the sorted column re-sort the whole table, and the new row's index is found again by
 * searching. Bind, Refresh and RefreshTag point a ListBox at the table and choose which column it
 * displays.
 */
using System;
using System.Data;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace dradeto
{
    public class C_Listbox_Extension
    {
        /// <summary>
        /// Holds the rows in display order; the constructor adds the tag column first and the text
        /// column second, and all reads go by column name.
        /// </summary>
        DataTable _dataTable;
        /// <summary>
        /// At most one of these two flags is true at a time, because each setter clears the other
        /// when it is turned on.
        /// </summary>
        bool _sorted;
        bool _sortedOnTag;
        /// <summary>
        /// Off by default, so sort keys are upper-cased before the ordinal comparison.
        /// </summary>
        bool _sortCaseSensitive;
        bool _sortAscending;
        string strTagColName;
        string strTextColName;

        /// <summary>
        /// Snapshot of the table made with DataTable.Copy, so rows can still be read from it after
        /// the live table is cleared during a rebuild.
        /// </summary>
        private class C_CloneTable
        {
            DataTable _cloneTable;

            public C_CloneTable(DataTable parentTable)
            {
                _cloneTable = new DataTable();
                _cloneTable = parentTable.Copy();
            }

            public int BottomIndex
            {
                get { return ItemCount - 1; }
            }

            [IndexerName("ExistingRow")]
            public DataRow this[int index]
            {
                get { return _cloneTable.Rows[index]; }
            }

            public int ItemCount
            {
                get { return _cloneTable.Rows.Count; }
            }
        }


        public C_Listbox_Extension()
        {
            _dataTable = new DataTable();
            _sorted = false;
            _sortedOnTag = false;
            _sortCaseSensitive = false;
            _sortAscending = true;
            strTagColName = "Tag";
            strTextColName = "ListText";

            for (int i = 0; i <= 1; i++)
            {
                DataColumn c = new DataColumn();
                switch (i)
                {
                    case 0:
                        c.ColumnName = strTagColName;
                        break;
                    case 1:
                        c.ColumnName = strTextColName;
                        break;
                }
                _dataTable.Columns.Add(c);
                c = null;
            }
        }

        public int BottomIndex
        {
            get { return ItemCount - 1; }
        }

        /// <summary>
        /// Appends a row and returns its index, or -1 when the text is null or empty. A null or
        /// empty tag is stored as an empty string, which is what IndexOfNewRow compares against.
        /// When sorting is on, the table is re-sorted and the index is looked up again, so the
        /// result is where the row ends up, not the bottom.
        /// </summary>
        public int Add(string NewText, string NewTag = null)
        {
            if (string.IsNullOrEmpty(NewText)) return -1;

            DataRow newRow = _dataTable.NewRow();
            if (string.IsNullOrEmpty(NewTag))
            {
                newRow[strTagColName] = "";
            }
            else
            {
                newRow[strTagColName] = NewTag;
            }
            newRow[strTextColName] = NewText;
            _dataTable.Rows.Add(newRow);
            newRow = null;

            if (Sorted | SortedOnTag)
            {
                SortTheDataTable();
                return IndexOfNewRow(NewText, NewTag);
            }
            else
            {
                return BottomIndex;
            }
        }


        /// <summary>
        /// Sets the table as the list box's data source and shows the text column, or the tag
        /// column when BindToText is false.
        /// </summary>
        public void Bind(ref ListBox LBox, bool BindToText = true)
        {
            bool b = true;
            LBox.DataSource = DataTable;
            if (BindToText == false)
            {
                LBox.DisplayMember = TagColumnName;
            }
            else if (BindToText == b)
            {
                LBox.DisplayMember = TextColumnName;
            }
        }

        public void Clear()
        {
            _dataTable.Rows.Clear();
        }

        /// <summary>
        /// Inserts before the row at Index and returns the new row's index, or -1 for empty text.
        /// Index at or below 0 goes to the top, and Index at or past the end appends through Add;
        /// e.g. with 3 rows, InsertAt(5, ...) returns 3. With sorting on, the re-sort decides the
        /// final position.
        /// </summary>
        public int InsertAt(int Index, string InsertText, string InsertTag = null)
        {
            if (string.IsNullOrEmpty(InsertText)) return -1;
            // An empty table gets Index 1 so the append branch below is taken instead of
            // InsertNthRow on no rows.
            if (NoItems) Index = 1;

            int r;
            if (Index <= 0)
            {
                InsertNthRow(0, InsertText, InsertTag);
                r = 0;
            }
            else if (Index >= _dataTable.Rows.Count)
            {
                r = Add(InsertText, InsertTag);
            }
            else
            {
                InsertNthRow(Index, InsertText, InsertTag);
                r = Index;
            }

            if (Sorted | SortedOnTag)
            {
                SortTheDataTable();
                return IndexOfNewRow(InsertText, InsertTag);
            }
            else
            {
                return r;
            }
        }

        /// <summary>
        /// Moves a row HowManyRows places toward the top, clamped at 0, and returns its new index.
        /// Returns -1 when sorting is on or Index is out of range; with fewer than two items, or
        /// Index 0, Index comes back unchanged. E.g. MoveUp(3, 5) on four rows gives n = 0.
        /// </summary>
        public int MoveUp(int Index, int HowManyRows = 1)
        {
            if (Sorted | SortedOnTag) return -1;
            if (ItemCount < 2) return Index;

            int n;

            if (Index == 0)
            {
                return Index;
            }
            else if (Index < 1 || Index > BottomIndex)
            {
                return -1;
            }
            else
            {
                n = Index - HowManyRows;
                if (n < 0) n = 0;
            }

            MoveTableRow(Index, n);

            return n;
        }

        /// <summary>
        /// Mirror of MoveUp toward the bottom: the target is clamped at BottomIndex, the last row
        /// returns unchanged, and out-of-range or sorted returns -1. E.g. on rows A,B,C,D,
        /// MoveDown(0, 2) gives n = 2 and order B,C,A,D.
        /// </summary>
        public int MoveDown(int Index, int HowManyRows = 1)
        {
            if (Sorted | SortedOnTag) return -1;
            if (ItemCount < 2) return Index;

            int n;

            if (Index >= 0 && Index <= BottomIndex - 1)
            {
                n = Index + HowManyRows;
                if (n > BottomIndex) n = BottomIndex;
            }
            else if (Index == BottomIndex)
            {
                return Index;
            }
            else
            {
                return -1;
            }

            MoveTableRow(Index, n);

            return n;
        }

        public DataTable DataTable
        {
            get { return _dataTable; }
        }

        public int ItemCount
        {
            get { return _dataTable.Rows.Count; }
        }

        /// <summary>
        /// Reads and writes the tag column by row index; an index out of range reads as an empty
        /// string.
        /// </summary>
        [IndexerName("Tag")]
        public string this[int index]
        {
            get
            {
                try
                {
                    return _dataTable.Rows[index][strTagColName].ToString();
                }
                catch (Exception)
                {
                    return "";
                }
            }
            set
            {
                // Invalid indexes are ignored and a null tag is stored as empty; changing a tag
                // re-sorts only when sorting on tags.
                if (!ValidIndex(index)) return;
                if (string.IsNullOrEmpty(value)) value = "";
                _dataTable.Rows[index][strTagColName] = value;
                if (SortedOnTag) SortTheDataTable();
            }
        }

        public string TagColumnName
        {
            get { return strTagColName; }
        }

        /// <summary>
        /// Returns a row's text, or an empty string when the index is out of range.
        /// </summary>
        public string get_Text(int index)
        {
            try
            {
                return _dataTable.Rows[index][strTextColName].ToString();
            }
            catch (Exception)
            {
                return "";
            }
        }

        /// <summary>
        /// Ignores an invalid index and a null or empty value, so text cannot be blanked; re-sorts
        /// only when sorting on text.
        /// </summary>
        public void set_Text(int index, string Value)
        {
            if (!ValidIndex(index)) return;
            if (string.IsNullOrEmpty(Value)) return;
            _dataTable.Rows[index][strTextColName] = Value;
            if (Sorted) SortTheDataTable();
        }

        public string TextColumnName
        {
            get { return strTextColName; }
        }

        public void Refresh(ref ListBox LBox)
        {
            RefreshListbox(ref LBox);
        }

        public void RefreshTag(ref ListBox LBox)
        {
            RefreshListbox(ref LBox, false);
        }

        /// <summary>
        /// An index outside 0..BottomIndex is ignored with no error.
        /// </summary>
        public void RemoveAt(int Index)
        {
            if (Index >= 0 && Index <= _dataTable.Rows.Count - 1)
            {
                _dataTable.Rows.RemoveAt(Index);
            }
        }

        public bool NoItems
        {
            get
            {
                if (ItemCount <= 0) return true; else return false;
            }
        }


        /// <summary>
        /// Finds the row whose text and tag both equal the given values, searching upward from the
        /// bottom, and returns -1 if none match. A null tag matches the empty string Add stored for
        /// it. With duplicate text and tag, the highest-index match is returned.
        /// </summary>
        private int IndexOfNewRow(string newText, string newTag)
        {
            for (int i = BottomIndex; i >= 0; i--)
            {
                DataRow dr = _dataTable.Rows[i];
                if (Convert.ToString(dr[strTextColName]) == (newText ?? "") && Convert.ToString(dr[strTagColName]) == (newTag ?? ""))
                {
                    return i;
                }
                dr = null;
            }

            return -1;
        }

        /// <summary>
        /// Rebuilds the table with the new row placed just before the old row at index; e.g. index
        /// 1 on A,B,C gives A,new,B,C. InsertAt passes index from 0 to BottomIndex, so the loop
        /// reaches it.
        /// </summary>
        private void InsertNthRow(int index, string insertText, string insertTag)
        {
            C_CloneTable oldTable = new C_CloneTable(DataTable);
            Clear();

            for (int i = 0; i <= oldTable.BottomIndex; i++)
            {
                if (i == index) Add(insertText, insertTag);
                _dataTable.ImportRow(oldTable[i]);
            }

            oldTable = null;
        }

        /// <summary>
        /// Rebuilds the table with the row at index moved to newIndex: the moved row is skipped in
        /// its old place and, at newIndex, imported before the row there when moving up or after it
        /// when moving down. E.g. A,B,C,D with index 3 and newIndex 1 gives A,D,B,C.
        /// </summary>
        private void MoveTableRow(int index, int newIndex)
        {
            C_CloneTable oldTable = new C_CloneTable(DataTable);
            Clear();

            for (int i = 0; i <= oldTable.BottomIndex; i++)
            {
                if (i == index)
                {
                    // do nothing - not inserted in new location
                }
                else if (i == newIndex)
                {
                    if (index > newIndex)
                    {
                        _dataTable.ImportRow(oldTable[index]);
                        _dataTable.ImportRow(oldTable[i]);
                    }
                    else
                    {
                        _dataTable.ImportRow(oldTable[i]);
                        _dataTable.ImportRow(oldTable[index]);
                    }
                }
                else
                {
                    _dataTable.ImportRow(oldTable[i]);
                }
            }

            oldTable = null;
        }

        /// <summary>
        /// Clearing and reassigning DataSource makes the list box rebind to the table's current
        /// rows; BeginUpdate and EndUpdate hold off redrawing in between.
        /// </summary>
        private void RefreshListbox(ref ListBox LBox, bool RefreshText = true)
        {
            bool b = true;
            LBox.BeginUpdate();
            LBox.DataSource = null;
            LBox.DataSource = DataTable;
            if (RefreshText == false)
            {
                LBox.DisplayMember = TagColumnName;
            }
            else if (RefreshText == b)
            {
                LBox.DisplayMember = TextColumnName;
            }
            LBox.EndUpdate();
        }

        /// <summary>
        /// Sorts a key array (text or tag) together with a parallel array of original row numbers,
        /// then imports rows from a snapshot in that order, forwards for ascending and backwards
        /// for descending. E.g. texts b,A,c give keys B,A,C and indexes 1,0,2, so rows become
        /// A,b,c, or c,b,A descending.
        /// </summary>
        private void SortTheDataTable()
        {
            // Zero or one row has nothing to reorder.
            if (ItemCount < 2) return;

            string[] strTextToSort = new string[BottomIndex + 1];
            string[] strIndex = new string[BottomIndex + 1];

            for (int i = 0; i <= BottomIndex; i++)
            {
                if (Sorted)
                {
                    strTextToSort[i] = get_Text(i);
                }
                else if (SortedOnTag)
                {
                    strTextToSort[i] = this[i];
                }
                if (!_sortCaseSensitive) strTextToSort[i] = strTextToSort[i].ToUpper();
                // Original row numbers are carried as strings because the sorter swaps a string
                // array alongside the keys.
                strIndex[i] = i.ToString();
            }

            C_String_Sort_ASC c = new C_String_Sort_ASC();
            c.Sort(ref strTextToSort, ref strIndex, true);
            c = null;


            int first, last, pos;
            if (SortAscending == false)
            {
                first = BottomIndex; last = 0; pos = -1;
            }
            else
            {
                first = 0; last = BottomIndex; pos = 1;
            }


            C_CloneTable cln = new C_CloneTable(DataTable);
            Clear();

            // pos is the step, +1 or -1, and picks the loop test so one loop walks the sorted
            // indexes in either direction.
            for (int i = first; pos > 0 ? i <= last : i >= last; i += pos)
            {
                _dataTable.ImportRow(cln[int.Parse(strIndex[i])]);
            }

            cln = null;
        }

        /// <summary>
        /// Changing the direction re-sorts at once when a sort mode is on.
        /// </summary>
        public bool SortAscending
        {
            get { return _sortAscending; }
            set
            {
                _sortAscending = value;
                if (Sorted | SortedOnTag) SortTheDataTable();
            }
        }

        public bool SortCaseSensitive
        {
            get { return _sortCaseSensitive; }
            set
            {
                _sortCaseSensitive = value;
                if (Sorted | SortedOnTag) SortTheDataTable();
            }
        }

        /// <summary>
        /// Turning this on switches tag sorting off and sorts by text; turning it off leaves the
        /// current order as it is.
        /// </summary>
        public bool Sorted
        {
            get { return _sorted; }
            set
            {
                _sorted = value;

                if (_sorted)
                {
                    SortedOnTag = false;
                    SortTheDataTable();
                }
            }
        }

        /// <summary>
        /// Turning this on switches text sorting off and sorts by tag; turning it off leaves the
        /// rows where they are.
        /// </summary>
        public bool SortedOnTag
        {
            get { return _sortedOnTag; }
            set
            {
                _sortedOnTag = value;

                if (_sortedOnTag)
                {
                    Sorted = false;
                    SortTheDataTable();
                }
            }
        }

        private bool ValidIndex(int index)
        {
            if (index >= 0 && index <= BottomIndex)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

    }
}
