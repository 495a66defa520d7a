/*
 * Sorts an int array ascending in place by swapping neighbours, and swaps a parallel string array
 * alongside so each tag stays with its key.
 */
using System.Runtime.InteropServices;

namespace dradeto
{
    /// <summary>
    /// Bubble sort of Integer keys, the twin of C_String_Sort_ASC. It stops early after a pass
    /// with no swaps.
    /// </summary>
    public class C_Integer_Sort_ASC
    {

        public C_Integer_Sort_ASC()
        {
        }

        public void Sort(ref int[] ArrayBeingSorted,
                         [Optional, DefaultParameterValue(null)] ref string[] TagArray, bool IncludeZero = true)
        {
            int ubnd = ArrayBeingSorted.GetUpperBound(0);
            // With IncludeZero false, element 0 is never compared or moved: {9,3,1} becomes
            // {9,1,3}.
            int startVal = IncludeZero ? 0 : 1;
            // If TagArray is null or has a different upper bound, only the keys move.
            bool hasTags = TagArray != null && TagArray.GetUpperBound(0) == ubnd;

            for (int i = 0; i <= ubnd; i++)
            {
                bool bFinished = true;
                // Each pass i settles the largest remaining value at the end, so the limit shrinks
                // by one.
                for (int j = startVal; j <= ubnd - 1 - i; j++)
                {
                    // Strict comparison leaves equal keys, and their tags, in their original
                    // order.
                    if (ArrayBeingSorted[j] > ArrayBeingSorted[j + 1])
                    {
                        int tmp = ArrayBeingSorted[j];
                        ArrayBeingSorted[j] = ArrayBeingSorted[j + 1];
                        ArrayBeingSorted[j + 1] = tmp;
                        if (hasTags)
                        {
                            string tag = TagArray[j];
                            TagArray[j] = TagArray[j + 1];
                            TagArray[j + 1] = tag;
                        }
                        bFinished = false;
                    }
                }
                if (bFinished) break;
            }
        }

    }
}
