/*
 * Looks up picture entries in an XML-loaded DataSet index by keyword, by synonym or by numeric id,
 * and turns each matching row into a PictureEntry whose SourceFile is a .jpg path under a shared
 * resource folder. Initialize must run first: it stores both paths in static fields, loads the
 * index and sets Ready. Search then runs the word, a crudely stemmed form and a crudely pluralized
 * form through keyword and synonym queries. It merges the results keyed on SourceFile, so a
 * picture found by several routes appears once, carrying the first term that found it.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Data;
using System.Linq;
using System.Text.RegularExpressions;

namespace IndexedPictureDictionary
{
    public class IndexedPictureDictionary
    {
        public bool Ready { get; private set; }
        /// <summary>
        /// When true, the partial keyword query is replaced by a plain substring match, so "cat"
        /// also hits "category".
        /// </summary>
        public bool UseShotgunSearch { get; set; }
        public bool PerformStemSearch { get; set; }
        public bool PerformPluralSearch { get; set; }
        public bool PerformSynonymSearch { get; set; }
        /// <summary>
        /// When true, Search only treats the input as an integer id and skips all keyword, stem,
        /// plural and synonym lookups.
        /// </summary>
        public bool UseSymbolNumberSearch { get; set; }

        /// <summary>
        /// Static, so every instance shares the last paths passed to Initialize, and PictureEntry
        /// reads ResourceFileLocation directly when building paths.
        /// </summary>
        private static string IndexSourceFile = string.Empty;
        internal static string ResourceFileLocation = string.Empty;
        private DataSet _index;

        /// <summary>
        /// Lowercase endings whose plural drops the final "f" and adds "ves", for example "leaf"
        /// gives "leaves".
        /// </summary>
        private static List<string> FToVESWords = new List<string>(){ "calf", "corf", "elf", "half", "hoof", "leaf", "loaf",
             "ourself", "scarf", "self", "sheaf", "staff", "shelf", "themself", "thief", "wharf", "wolf", "self" };
        /// <summary>
        /// Endings whose plural drops the final "fe" and adds "ves", for example "knife" gives
        /// "knives".
        /// </summary>
        private static List<string> FEToVESWords= new List<string> { "knife", "life", "wife" };

        /// <summary>
        /// Leaves Ready false, so Search returns an empty list until Initialize is called.
        /// </summary>
        public IndexedPictureDictionary()
        {
        }

        public IndexedPictureDictionary(string indexSourceFile, string resourceFileLocation)
        {
            Initialize(indexSourceFile, resourceFileLocation);
        }

        public void Initialize(string indexSourceFile, string resourceFileLocation)
        {
            // An empty argument returns early, leaving Ready and the search flags as they were.
            if (string.IsNullOrEmpty(indexSourceFile) || string.IsNullOrEmpty(resourceFileLocation)) { return; }
            IndexSourceFile = indexSourceFile;
            ResourceFileLocation = resourceFileLocation;
            // LoadIndex reads the static IndexSourceFile, so this assignment must come before the
            // call.
            Ready = LoadIndex(IndexSourceFile);
            PerformPluralSearch = true;
            PerformStemSearch = true;
            PerformSynonymSearch = true;
        }

        public List<PictureEntry> Search(string searchWord)
        {
            searchWord = searchWord.Trim();
            // Trim runs before the null check, so a null searchWord throws rather than returning
            // an empty list.
            if (string.IsNullOrEmpty(searchWord) || !Ready) { return new List<PictureEntry>(); }
            var found = new Dictionary<string, PictureEntry>();
            if (UseSymbolNumberSearch)
            {
                AddFoundEntries(searchWord, SearchSymbolNumber(searchWord), ref found);
                return found.Values.ToList();
            }
            AddFoundEntries(searchWord, SearchIndex(searchWord), ref found);

            //Proccess for word stemming - remove suffix and search again
            string stemmedSearchWord = StemSearchWord(searchWord);
            if (PerformStemSearch && !stemmedSearchWord.Equals(searchWord, StringComparison.OrdinalIgnoreCase))
            {
                AddFoundEntries(stemmedSearchWord, SearchIndex(stemmedSearchWord), ref found);
            }

            // Process for word pluralaztion - add s and search again
            var pluralSearchWord = PluralizeSearchWord(searchWord);
            if (PerformPluralSearch && !pluralSearchWord.Equals(searchWord, StringComparison.OrdinalIgnoreCase))
            {
                AddFoundEntries(pluralSearchWord, SearchIndex(pluralSearchWord), ref found);
            }

            if (PerformSynonymSearch)
            {
                AddFoundEntries(searchWord, SearchSynonyms(searchWord), ref found);
                AddFoundEntries(stemmedSearchWord, SearchSynonyms(stemmedSearchWord), ref found);
                AddFoundEntries(pluralSearchWord, SearchSynonyms(pluralSearchWord), ref found);
            }
            return found.Values.ToList();
        }

        /// <summary>
        /// Runs an exact keyword query and then a broader one, each sorted by id. Rows can come
        /// back twice, since the second query repeats the exact match, and AddFoundEntries drops
        /// the duplicates.
        /// </summary>
        private List<DataRow> SearchIndex(string searchWord)
        {
            var searchResults = new List<DataRow>();
            if (string.IsNullOrEmpty(searchWord)) { return searchResults; }
  
            //perform an exact match search (fastest)
            searchWord = searchWord.Replace("'", "''");
            string criteria = string.Format("keyword = '{0}'", searchWord);
            string likeWord = EscapeLikeValue(searchWord);
            searchResults.AddRange(_index.Tables[0].Select(criteria, "id ASC"));
   
            //perform a partial search (looks for the search crriteria as part of a term in the index, each way)
            criteria = string.Format("keyword = '{0}' OR keyword LIKE '% {1} %' OR keyword LIKE '%-{1}%' OR keyword LIKE '%{1}-%'OR keyword LIKE '% {1}'", searchWord, likeWord);
            if (UseShotgunSearch)
            {
                criteria = string.Format("keyword LIKE '%{0}%'", likeWord);
            }
            searchResults.AddRange(_index.Tables[0].Select(criteria, "id ASC"));
            return searchResults;
        }

        private List<DataRow> SearchSymbolNumber(string searchWord)
        {
            var searchResults = new List<DataRow>();
            int id = 0;
            if (!int.TryParse(searchWord, out id)) { return searchResults; }
            // The parsed int is formatted back, so "007" queries id 7.
            string criteria = string.Format("id = '{0}'", id);
            searchResults.AddRange(_index.Tables[0].Select(criteria, "id ASC"));
            return searchResults;
        }

        private List<DataRow> SearchSynonyms(string searchWord)
        {
            var searchResults = new List<DataRow>();
            // Search already checks this flag, but the check here keeps the method inert if it is
            // called from elsewhere.
            if (!PerformSynonymSearch) { return new List<DataRow>(); }      //Allow synonym search to be disabled
            if (string.IsNullOrEmpty(searchWord)) { return searchResults; }

            //perform an exact match search (fastest)
            searchWord = searchWord.Replace("'", "''");
            string criteria = string.Format("synonyms = '{0}'", searchWord);
            searchResults.AddRange(_index.Tables[0].Select(criteria, "id ASC"));

            //perform a partial search (looks for the search criteria as part of a term in the index, each way)
            //usefull for the synonym index, which are | delimted
            criteria = string.Format("synonyms = '{0}' OR synonyms LIKE '{1}|%' OR synonyms LIKE '%|{1}|%' OR synonyms LIKE '%|{1}'", searchWord, EscapeLikeValue(searchWord));
            searchResults.AddRange(_index.Tables[0].Select(criteria, "id ASC"));
            return searchResults;
        }
        
        /// <summary>
        /// For example "50%" becomes "50[%]", so the percent sign is matched literally rather than
        /// as a wildcard.
        /// </summary>
        private static string EscapeLikeValue(string value)
        {
            // Brackets and wildcards are wrapped in brackets so LIKE treats them as plain characters.
            return Regex.Replace(value, @"[\[\]\*%]", "[$0]");
        }

        /// <summary>
        /// Keys on SourceFile, which derives from the row id, so the first call to find a picture
        /// decides its SearchTerm and later calls do not overwrite it.
        /// </summary>
        private void AddFoundEntries(string searchTerm, List<DataRow> found, ref Dictionary<string, PictureEntry> entries)
        {
            if (entries == null) { throw new ArgumentException("The entries list cannot be null."); }
            if (found == null) { throw new ArgumentException("The datarow list cannot be null."); }
            foreach (var dataRow in found)
            {
                var entry = new PictureEntry(searchTerm, dataRow);
                if (!entries.Keys.Contains(entry.SourceFile)) 
                { 
                    entries.Add(entry.SourceFile, entry);
                }
            }
        }

        /// <summary>
        /// CaseSensitive is set to false, so every Select comparison and LIKE in this class ignores
        /// case. Clear drops rows from any earlier load before reading the file again.
        /// </summary>
        private bool LoadIndex(string indexSourceFile)
        {
            if (_index == null) { _index = new DataSet(); }
            _index.Clear();
            _index.CaseSensitive = false;
            if (!File.Exists(IndexSourceFile)) { return false; }
            _index.ReadXml(IndexSourceFile);
            return _index.IsInitialized;
        }

        /// <summary>
        /// The checks run in order and the first one that matches wins: "ies" must come before "es"
        /// and "s", or "puppies" would become "puppie" instead of "puppy". Other examples:
        /// "teacher" gives "teach" and "cats" gives "cat".
        /// </summary>
        private string StemSearchWord(string searchWord)
        {
            if (searchWord.Length < 3) { return searchWord; }
            searchWord = searchWord.Replace("'", string.Empty);
            if (searchWord.EndsWith("ion", StringComparison.OrdinalIgnoreCase)) { return HandleIonSuffix(searchWord); }
            if (searchWord.EndsWith("er", StringComparison.OrdinalIgnoreCase)) { return searchWord.Substring(0, searchWord.Length - 2); }
            if (searchWord.EndsWith("ies", StringComparison.OrdinalIgnoreCase)) { return searchWord.Substring(0, searchWord.Length-3) + "y"; }
            if (searchWord.EndsWith("es", StringComparison.OrdinalIgnoreCase)) { return searchWord.Substring(0, searchWord.Length - 1); }
            if (searchWord.EndsWith("s", StringComparison.OrdinalIgnoreCase)) { return searchWord.Substring(0, searchWord.Length - 1); }
            return searchWord;
        }

        /// <summary>
        /// Drops "ion" and then tries to rebuild the verb. If the stem does not end in a vowel plus
        /// "t" or "te", or in "pt" or "ct", the bare stem is returned, so "onion" gives "on".
        /// </summary>
        private string HandleIonSuffix(string searchWord)
        {
            if (!searchWord.EndsWith("ion", StringComparison.OrdinalIgnoreCase)) { return searchWord; }
            string restOfWord = searchWord.Substring(0, searchWord.Length - 3);
            string doubleEnderSuffixes = @"\w*(((a|e|i|o|u)(t|te))|(pt|ct))\b"; 			//if it ends in abilitation, accreditation
            // For example "location" leaves "locat", and "cat" matches this pattern, so an "e" is
            // appended to give "locate".
            string suffixlessEnders = @"\w*(b|c|g|l|r)(at|et|ut)\b";     // if it ends in location, operation, adjuration, regulation
            try
            {
                Regex doubleEnderRegex = new Regex(doubleEnderSuffixes, RegexOptions.IgnoreCase);
                if (doubleEnderRegex.Matches(restOfWord).Count > 0)
                {
                    Regex suffixlessEnderRegex = new Regex(suffixlessEnders, RegexOptions.IgnoreCase);
                    if (suffixlessEnderRegex.Matches(restOfWord).Count > 0)
                    {
                        restOfWord += "e";    // add the e at the end
                    }
                    else
                    {
                        // just change at to ate and if it still ends with e, remove first e
                        if (restOfWord.EndsWith("at", StringComparison.OrdinalIgnoreCase))
                        {
                            restOfWord = restOfWord.Replace("at", "e");
                            if (restOfWord.EndsWith("me", StringComparison.OrdinalIgnoreCase))
                            {
                                restOfWord = restOfWord.Substring(0, restOfWord.Length-1);
                            }
                        }   
                    }                    
                }
                return restOfWord;
            }
            catch (Exception) { }
            return searchWord;
        }

        /// <summary>
        /// The tests use lowercase, but the Substring and append steps keep the input's original
        /// casing, for example "Box" gives "Boxes".
        /// </summary>
        private string PluralizeSearchWord(string searchWord)
        {
            if (searchWord.Length < 3) { return searchWord; }
            searchWord = searchWord.Replace("'", string.Empty);

            foreach (string suffix in FToVESWords) // if it ends in "calf", "corf", "elf", "half", "hoof", "leaf", "loaf",
            {                                   // "ourself", "scarf", "self", "sheaf", "staff", "shelf", "themself", "thief", "wharf", "wolf", "self"
                if (searchWord.ToLower().EndsWith(suffix)) { return searchWord.Substring(0, searchWord.Length - 1) + "ves"; }
            }
            foreach (string suffix in FEToVESWords)
            {
                if (searchWord.ToLower().EndsWith(suffix)) { return searchWord.Substring(0, searchWord.Length - 2) + "ves"; }
            }
            var irregularPlurals = new List<string> { "s", "x", "ch", "sh" };
            foreach (string suffix in irregularPlurals)                         //if it ends in s, x, ch, sh
            {
                if (searchWord.ToLower().EndsWith(suffix)) { return searchWord + "es"; }
            }
            // Looks at the letter before the y: "puppy" gives "puppies", while "boy" falls through
            // and gives "boys".
            if (searchWord.ToLower().EndsWith("y") && !"aeiou".Contains(searchWord.ToLower().Substring(searchWord.Length-2,1)))       // If it ends with y, and the last symbol is a vowel, just add s
            { 
                return searchWord.Substring(0, searchWord.Length - 1) + "ies"; 
            }
            return searchWord + "s";
        }
    }

    public class PictureEntry
    {
        public string Id { get; private set; }
        public string Description { get; private set; }
        public string SourceFile { get; private set; }
        public string Catagory { get; private set; }
        public string SubCatagory { get; private set; }
        public List<string> Synonyms { get; private set; }
        public string SearchTerm { get; private set; }

        /// <summary>
        /// Reads the id, keyword, category, subcategory and synonyms columns. An empty synonyms
        /// field splits into a single empty string.
        /// </summary>
        public PictureEntry(string searchTerm, DataRow source)
        {
            if (source == null) { throw new ArgumentException("The source row cannot be null."); }
            Id = source["id"].ToString();
            Description = source["keyword"].ToString();
            Catagory = source["category"].ToString();
            SubCatagory = source["subcategory"].ToString();
            Synonyms = new List<string>(source["synonyms"].ToString().Split('|'));
            // With ResourceFileLocation "pics" and id 42, this gives "pics\42.jpg". The value is
            // captured at construction, so a later Initialize does not change it.
            SourceFile = string.Format(@"{0}\{1}.jpg",IndexedPictureDictionary.ResourceFileLocation, Id);
            SearchTerm = searchTerm;
        }

        /// <summary>
        /// Builds an entry from a bare id with no index row, using the same path rule as the
        /// row-based constructor.
        /// </summary>
        public PictureEntry(string resourceId)
        {
            Id = resourceId;
            Description = "Entry from resource ID - no index entry available.";
            Catagory = string.Empty;
            SubCatagory = string.Empty;
            Synonyms = new List<string>();
            SourceFile = string.Format(@"{0}\{1}.jpg", IndexedPictureDictionary.ResourceFileLocation, Id);
            SearchTerm = string.Empty;
        }
    }
}
