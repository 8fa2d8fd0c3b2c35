/*
 * Builds a table from integer codes to display captions for coefficient correspondence types and
 * hands it out through two public methods. Keys 0 to 4 take the names of the
 * enmCoeffCorrespondence members, and keys 5 and 6 get fixed captions. Each public call rebuilds
 * the table and replaces both shared static fields, so a dictionary returned by an earlier call is
 * no longer the one the fields hold.
 */
using System;
using System.Collections.Generic;

namespace LibEnms.Utils
{
    public static class CoeffCorrespondenceModule
    {
        public static Dictionary<int, string> CoeffCorrespondenceDictionary;
        public static List<int> CoeffCorrespondenceDictionaryKeys;

        private static void InitCoeffCorrespondenceDictionary()
        {
            CoeffCorrespondenceDictionary = new Dictionary<int, string>();
            CoeffCorrespondenceDictionary.Add((int)Enums.enmCoeffCorrespondence.none, Enum.GetName(typeof(Enums.enmCoeffCorrespondence), (int)Enums.enmCoeffCorrespondence.none));
            CoeffCorrespondenceDictionary.Add((int)Enums.enmCoeffCorrespondence.PremiumProgram, Enum.GetName(typeof(Enums.enmCoeffCorrespondence), (int)Enums.enmCoeffCorrespondence.PremiumProgram));
            CoeffCorrespondenceDictionary.Add((int)Enums.enmCoeffCorrespondence.CoBranding, Enum.GetName(typeof(Enums.enmCoeffCorrespondence), (int)Enums.enmCoeffCorrespondence.CoBranding));
            CoeffCorrespondenceDictionary.Add((int)Enums.enmCoeffCorrespondence.SoloSpot, Enum.GetName(typeof(Enums.enmCoeffCorrespondence), (int)Enums.enmCoeffCorrespondence.SoloSpot));
            CoeffCorrespondenceDictionary.Add((int)Enums.enmCoeffCorrespondence.TopAndTail, Enum.GetName(typeof(Enums.enmCoeffCorrespondence), (int)Enums.enmCoeffCorrespondence.TopAndTail));
            CoeffCorrespondenceDictionary.Add(5, "Coef 5");
            CoeffCorrespondenceDictionary.Add(6, "Coef 6");
            // The key list stays null until one of the public methods has run at least once.
            CoeffCorrespondenceDictionaryKeys = new List<int>(CoeffCorrespondenceDictionary.Keys);
        }
        public static string CoeffCorrespondence_GetCaption(int nKey)
        {
            InitCoeffCorrespondenceDictionary();
            // Count is 7, so keys 0 to 6 resolve and 7 or more give an empty string; e.g. 6 gives
            // "Coef 6". A negative key passes the test and throws KeyNotFoundException from the
            // indexer.
            return nKey < CoeffCorrespondenceDictionary.Count ? CoeffCorrespondenceDictionary[nKey] : "";
        }
        public static Dictionary<int, string> CoeffCorrespondence_Dictionary()
        {
            InitCoeffCorrespondenceDictionary();
            return CoeffCorrespondenceDictionary;
        }
    }
}
