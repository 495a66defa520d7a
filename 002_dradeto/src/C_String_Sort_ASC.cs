/*
 * Sorts a string array in place in ordinal order with a bubble sort, optionally swapping a second
 * array in step so its entries follow their keys; C_Listbox_Extension uses this to carry original
 * row numbers along with its sort keys.
 */
using System.Runtime.InteropServices;

namespace dradeto
{
    public class C_String_Sort_ASC
    {

        public C_String_Sort_ASC()
        {
        }

        /// <summary>
        /// IncludeZero false leaves element 0 out of the sort. TagArray is swapped in step only
        /// when its upper bound equals the keys'. Ordinal comparison puts uppercase before
        /// lowercase, e.g. "Z" before "a".
        /// </summary>
        public void Sort(ref string[] ArrayBeingSorted,
                         [Optional, DefaultParameterValue(null)] ref string[] TagArray, bool IncludeZero = true)
        {
            bool bFinished;
            int startVal;
            bool hasTags = false;

            int ubnd = ArrayBeingSorted.GetUpperBound(0);

            if (IncludeZero) startVal = 0; else startVal = 1;
            // Returns when the range holds at most one element.
            if (ubnd <= startVal) return;

            if (TagArray != null)
            {
                if (TagArray.GetUpperBound(0) == ubnd) hasTags = true;
            }

            // Exactly two elements need one compare and at most one swap.
            if (ubnd - startVal + 1 == 2)
            {

                if (string.CompareOrdinal(ArrayBeingSorted[startVal], ArrayBeingSorted[ubnd]) > 0)
                {
                    SwitchValues(ref ArrayBeingSorted[startVal], ref ArrayBeingSorted[ubnd]);
                    if (hasTags) SwitchStrings(ref TagArray[startVal], ref TagArray[ubnd]);
                }

            }
            else
            {
                // Each pass moves the largest remaining key to the end of the range, so the inner
                // bound shrinks by one; a pass with no swap means the range is sorted and stops
                // early.
                for (int i = 0; i <= ubnd; i++)
                {
                    bFinished = true;
                    for (int j = startVal; j <= ubnd - 1 - i; j++)
                    {
                        if (string.CompareOrdinal(ArrayBeingSorted[j], ArrayBeingSorted[j + 1]) > 0)
                        {
                            SwitchValues(ref ArrayBeingSorted[j], ref ArrayBeingSorted[j + 1]);
                            if (hasTags) SwitchStrings(ref TagArray[j], ref TagArray[j + 1]);
                            bFinished = false;
                        }
                    }

                    if (bFinished)
                    {
                        break;
                    }
                }
            }

        }

        private void SwitchValues(ref string value1, ref string value2)
        {
            string tmp = value1;
            value1 = value2;
            value2 = tmp;
        }

        private void SwitchStrings(ref string value1, ref string value2)
        {
            string tmp = value1;
            value1 = value2;
            value2 = tmp;
        }

    }
}
