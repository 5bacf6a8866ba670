/*
 * Reads hour or minute numbers out of a time string at the position a pattern gives, and builds
 * date text by filling a pattern; failed reads give 0.
 */
using System;

namespace PCLinkMSChart 
{
    public static class PublicFunction 
    {
        public enum ChartOrientation 
        {
            Auto,
            Horizontal,
            Rotated90,
            Rotated270,
            Stacked,
        }

        public static int transOSTime_Hour(string sTime, string sTimeFormat) 
        {
            try 
            {
                // The two digits sit where "hh" appears in the lowercased pattern; if it is
                // missing, IndexOf gives -1, Substring throws, and 0 is returned.
                return Convert.ToInt32(sTime.Substring(sTimeFormat.ToLower().IndexOf("hh"), 2));
            }
            catch 
            {
                return 0;
            }
        }

        public static int transOSTime(string sTime, string sTimeFormat) 
        {
            try 
            {
                // Lowercasing lets "MM" match too; the first match wins.
                return Convert.ToInt32(sTime.Substring(sTimeFormat.ToLower().IndexOf("mm"), 2));
            }
            catch (Exception) 
            {
                return 0;
            }
        }

        internal static string transOSDate(int iYear, int iMonth, int iDay, string sDateFormat) 
        {
            string sTemp;
            sTemp = sDateFormat.ToLower();
            // Pads the year to four digits and the month and day to two; other pattern text passes
            // through lowercased.
            sTemp = sTemp.Replace("yyyy", iYear.ToString("0000"));
            sTemp = sTemp.Replace("mm", iMonth.ToString("00"));
            sTemp = sTemp.Replace("dd", iDay.ToString("00"));
            return sTemp;
        }
    }
}
