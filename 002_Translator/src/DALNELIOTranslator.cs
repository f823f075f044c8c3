/*
 * Translates text between languages in two ways: through a web-service proxy, or by downloading a
 * Google Translate HTML page and reading the result out of it. Integer language IDs are turned
 * into short language codes by a table that every constructor builds. The proxy path creates the
 * proxy on first use and keeps it in a field, recording its URL. The page-based paths build a
 * request URL, download the page and walk it with ParseHTML to pull out the translated text and,
 * when detection was requested, the detected language.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Net;
using System.Text;
using System.Web;
using IxvaTec;
using Translator;

using FFProxy = WebServiceProxy.FFProxy.FFProxy;

namespace Translator
{
    public class DALNELIOTranslator
    {
        /// <summary>
        /// Set only when the proxy is created on demand, so it stays null when a proxy came through
        /// the constructor or before the first proxy call.
        /// </summary>
        public String FFUrl { get; private set; }
        /// <summary>
        /// Maps numeric language IDs to the codes sent in requests; ID 0 maps to "auto", meaning
        /// detect the source language.
        /// </summary>
        private Dictionary<int, string> langTable;
        /// <summary>
        /// Stays null when the parameterless constructor is used, and is passed to the proxy with
        /// each translation request.
        /// </summary>
        private String userAgent;
        /// <summary>
        /// Holds the last IPv4 address of the local host, or "" if none, and is sent along with
        /// every proxy translation.
        /// </summary>
        public String UserIP = "";

        /// <summary>
        /// Null until a proxy is passed to the constructor or the first proxy call creates one;
        /// both proxy methods then reuse it.
        /// </summary>
        private FFProxy mproxy;

        public DALNELIOTranslator()
        {
            this.InitLangTable();
            this.UserIP = this.GetUserIP();
        }

        public DALNELIOTranslator(String userAgentString)
        {
            this.InitLangTable();
            this.UserIP = this.GetUserIP();
            this.userAgent = userAgentString;
        }

        /// <summary>
        /// The cast throws InvalidCastException for any object that is not an FFProxy, while null
        /// passes and leaves the proxy to be created on first use.
        /// </summary>
        public DALNELIOTranslator(String userAgentString, object proxy)
        {
            this.InitLangTable();
            this.UserIP = this.GetUserIP();
            this.userAgent = userAgentString;
            this.mproxy = (FFProxy) proxy;
        }

        public List<int> GetAvailableLang()
        {
            // Returns a new list of the table's IDs, including 0 for detection, so callers cannot
            // change the table through it.
            return new List<int>(langTable.Keys);
        }

        /// <summary>
        /// Return a list of <LanguageId, LanguageName> tuples
        /// </summary>
        /// <returns></returns>
        public List<Tuple<string,string>> GetAvailableLangIDs()
        {
            // Starts empty so that any failure below returns an empty list; callers cannot tell a
            // failed call from an empty answer.
            List<Tuple<string, string>> ret = new List<Tuple<string, string>>();
            try
            {
                // Same lazy creation as in Translate, so whichever method runs first sets FFUrl
                // and the proxy.
                if (this.mproxy == null)
                {
                    this.FFUrl = FFProxy.GetProxyUrl();
                    this.mproxy = new FFProxy(this.FFUrl);
                }
                ret = this.mproxy.GetLanguages();
            }
            catch (Exception) { }
            return ret;
        }

        private void InitLangTable()
        {
            // Dictionary.Add throws on a repeated key, so each ID may appear only once in this
            // list.
            langTable = new Dictionary<int, string>();
            langTable.Add(0, "auto"); //Detect

            langTable.Add(54, "af"); //afrikaans
            langTable.Add(28, "sq"); //albanian
            langTable.Add(1, "ar"); //arabic
            langTable.Add(45, "eu"); //basque
            langTable.Add(69, "bn"); //bengali
            langTable.Add(35, "be"); //belarusian
            langTable.Add(2, "bg"); //bulgarian
            langTable.Add(3, "ca"); //catalan
            langTable.Add(26, "hr"); //croatian	
            langTable.Add(5, "cs"); //czech
            langTable.Add(4, "zh-cn"); //chinese
            langTable.Add(6, "da"); //danish
            langTable.Add(19, "nl"); //dutch
            langTable.Add(9, "en"); //english
            langTable.Add(37, "et"); //estonian
            langTable.Add(12, "fr"); //french
            langTable.Add(11, "fi"); //finnish
            langTable.Add(55, "ka"); //georgian
            langTable.Add(7, "de"); //german
            langTable.Add(8, "el"); //greek
            langTable.Add(71, "gu"); //gujarati
            langTable.Add(13, "iw"); //hebrew
            langTable.Add(57, "hi"); //hindi
            langTable.Add(14, "hu"); //hungarian
            langTable.Add(15, "is"); //icelandic
            langTable.Add(33, "id"); //indonesian
            langTable.Add(16, "it"); //italian
            langTable.Add(17, "ja"); //japanese
            langTable.Add(75, "kn"); //kannada
            langTable.Add(18, "ko"); //korean
            langTable.Add(38, "lv"); //latvian
            langTable.Add(39, "lt"); //lithuanian
            langTable.Add(47, "mk"); //macedonian
            langTable.Add(62, "ms"); //malay
            langTable.Add(20, "no"); //norwegian (bokmål)
            langTable.Add(21, "pl"); //polish
            langTable.Add(22, "pt"); //portuguese
            langTable.Add(25, "ru"); //russian
            langTable.Add(24, "ro"); //romanian
            langTable.Add(10, "es"); //spanish
            langTable.Add(27, "sk"); //slovak
            langTable.Add(36, "sl"); //slovenian
            langTable.Add(29, "sv"); //swedish
            langTable.Add(65, "sw"); //swahili
            langTable.Add(73, "ta"); //tamil
            langTable.Add(74, "te"); //telugu
            langTable.Add(30, "th"); //thai
            langTable.Add(31, "tr"); //turkish
            langTable.Add(34, "uk"); //ukrainian
            langTable.Add(32, "ur"); //urdu
            langTable.Add(42, "vi"); //vietnamese
        }

        /// <summary>
        /// Falls back by direction: an unknown source ID gives "auto" and an unknown target ID
        /// gives "en", so GetLangCode(99, false) yields "en". ID 0 is in the table, so a target of
        /// 0 also yields "auto".
        /// </summary>
        private string GetLangCode(int lang, bool from)
        {
            try
            {
                return langTable[lang];
            }
            catch (KeyNotFoundException)
            {
                if (from)
                    return "auto";
                else
                    return "en";
            }
        }

        /// <summary>
        /// Example: text "hi there" with IDs 9 and 12 gives text=hi+there and langpair=en%7cfr,
        /// because the pipe is URL-encoded with the codes.
        /// </summary>
        private String SetGoogleTranslateURL(String text, int fromLang, int toLang)
        {
            //start set google URL
            String EncodeText = HttpUtility.UrlEncode(text);
            String from = GetLangCode(fromLang, true);
            String to = GetLangCode(toLang, false);
            String LangPair = HttpUtility.UrlEncode(from + "|" + to);
            return String.Format("http://www.google.com/translate_t?hl=en&ie=UTF8&text={0}&langpair={1}",
                                 EncodeText, LangPair);
            //end set google URL
        }

        /// <summary>
        /// Exceptions from the DNS lookups are not caught here, so they surface from the
        /// constructors.
        /// </summary>
        private String GetUserIP()
        {
            String hostName = Dns.GetHostName();
            IPHostEntry localhost = Dns.GetHostEntry(hostName);
            String IP="" ;
            foreach (IPAddress item in localhost.AddressList)
            {
                // Comparing the enum name to "InterNetwork" keeps IPv4 addresses only; the loop
                // overwrites IP each time, so the last match wins.
                if (item.AddressFamily.ToString() == "InterNetwork")
                    IP = item.ToString();
            }
            return IP;
        }

        // Now with proxy...no more browser class...
        public Boolean Translate(String text, int fromLang, int toLang, ref string result, ref string detectLang)
        {
            // Source 0 is sent as an empty string rather than "auto", because the string overload
            // uses the empty string to decide whether to fill detectLang. An unknown nonzero
            // source becomes "auto" and does not trigger that.
            String flang = "";
            if (fromLang != 0)
                flang = GetLangCode(fromLang, true);
            String tlang = GetLangCode(toLang, false);

            return this.Translate(text, flang, tlang, ref result, ref detectLang);
        }

        /// <summary>
        /// On failure, result carries an error text instead of a translation, and detectLang keeps
        /// whatever value the caller passed in.
        /// </summary>
        public Boolean Translate(String text, string fromLangID, string toLangID, ref string result, ref string detectLang)
        {
            try
            {
                if (this.mproxy == null)
                {
                    this.FFUrl= FFProxy.GetProxyUrl();
                    this.mproxy = new FFProxy(this.FFUrl);
                }

                LORNETIXTranslationResponse tr = mproxy.GetTranslation(fromLangID, toLangID, text, this.UserIP, this.userAgent);
                if (tr.Success)
                {
                    // The service returns HTML-encoded text, so it is decoded before being handed
                    // back.
                    result = HttpUtility.HtmlDecode(tr.Translation);
                    // The detected language is copied only when no source was given; otherwise
                    // detectLang is left untouched.
                    if (fromLangID == "")
                        detectLang = tr.DetectedLanguage;
                    return true;
                }
                else
                {
                    if (tr.Errors != null && tr.Errors.Length > 0)
                    {
                        // Only the first of the returned errors is reported.
                        result = tr.Errors[0].ToShortString();
                    }
                    else
                    {
                        result = "Unknown Reason.";
                    }
                    return false;
                }
            }
            catch (Exception ex)
            {
                // Proxy creation, network and cast errors all end up here as a false return with
                // the exception message.
                result = ex.Message;
                return false;
            }
        }

        public Boolean TranslateDirect(String text, int fromLang, int toLang, ref string result, ref string detectLang)
        {
            // The URL is built outside the try, so it is not covered by the catch below.
            String URL = SetGoogleTranslateURL(text, fromLang, toLang);
            //start send request
            try
            {
                HttpWebRequest request = (HttpWebRequest) WebRequest.Create(URL);
                // The timeout is in milliseconds, so 60000 allows 60 seconds.
                request.Timeout = 60000; //Maximum connection time = 60s
                HttpWebResponse response = (HttpWebResponse) request.GetResponse();
                StreamReader sr = new StreamReader(response.GetResponseStream(),
                                                   Encoding.GetEncoding(response.CharacterSet));
                result = sr.ReadToEnd();
                sr.Close();
                detectLang = "";
                // Detection must read the raw page before result is overwritten with the parsed
                // translation below.
                if (fromLang == 0)
                {
                    //get detect languages (only when input is set to detect)
                    detectLang = ParseAutoLang(result);
                }
                //get translate texts
                result = ParseResult(result);
                // An empty parse result, from a page without a result box or an empty translation,
                // counts as failure.
                if (result.Equals(""))
                    return false;
                return true;
            }
            catch (Exception ex)
            {
                result = ex.Message;
                return false;
            }
        }

        /// <summary>
        /// Same flow as TranslateDirect, but through WebClient with its default timeout and
        /// encoding.
        /// </summary>
        public Boolean Translate2(String text, int fromLang, int toLang, ref string result, ref string detectLang)
        {
            String URL = SetGoogleTranslateURL(text, fromLang, toLang);
            //start send request
            try
            {
                WebClient wc = new WebClient();
                result = wc.DownloadString(URL);

                detectLang = "";
                if (fromLang == 0)
                {
                    //get detect languages (only when input is set to detect)
                    detectLang = ParseAutoLang(result);
                }
                //get translate texts
                result = ParseResult(result);
                if (result.Equals(""))
                    return false;
                return true;
            }
            catch (Exception ex)
            {
                // Unlike the other methods, the full exception text, stack trace included, is
                // returned here.
                result = ex.ToString() ;
                return false;
            }
        }

        /// <summary>
        /// ParseHTML returns '\0' for each tag it consumes and otherwise one text character at a
        /// time. Text is collected after the tag whose id is "result_box" until the first closing
        /// div, with br tags turned into newlines, so a nested div ends the capture early.
        /// </summary>
        private string ParseResult(string htmlResult)
        {
            //get translated text only
            string ans = "";
            bool getThis = false;
            ParseHTML par = new ParseHTML();            
            par.Source = htmlResult;
            while (!par.Eof())
            {
                char c = par.Parse();
                if (c == '\0') //get tags
                {
                    AttributeList tag = par.GetTag();
                    if (getThis)
                    {
                        if (tag.Name == "/div")
                            return HttpUtility.HtmlDecode(ans);

                        else if (tag.Name == "br")
                            ans += "\n";
                    }
                    else
                    {
                        if (tag.Count > 0)
                        {
                            // Look for the result box
                            Attribute att = tag["id"];
                            // The attribute indexer can yield null, so tags without an id are
                            // skipped.
                            if (att != null && att.Value == "result_box")
                            {
                                getThis = true;
                            }
                        } // end attribute List
                    }
                }
                else if (getThis) //no tags - just text
                {
                    ans += c;
                }
            }
            //error occur - return empty
            return "";
        }

        /// <summary>
        /// Uses the same scan as ParseResult, but starts at the element with id "headingtext" and
        /// stops at the first closing span. It keeps only the text before the first space, so
        /// collected text "Spanish detected" becomes "Spanish".
        /// </summary>
        private string ParseAutoLang(string htmlResult)
        {
            //get autodetect languages only
            string ans = "";
            bool getThis = false;
            ParseHTML par = new ParseHTML();
            par.Source = htmlResult;
            while (!par.Eof())
            {
                char c = par.Parse();
                if (c == '\0') //get tags
                {
                    AttributeList tag = par.GetTag();
                    if (getThis)
                    {
                        if (tag.Name == "/span")
                        {
                            // If the collected text holds no space, IndexOf returns -1 and
                            // Substring throws; the caller's catch then reports a failed
                            // translation.
                            ans = ans.Substring(0, ans.IndexOf(' '));
                            return HttpUtility.HtmlDecode(ans);
                        }

                        else if (tag.Name == "br")
                            ans += "\n";
                    }
                    else
                    {
                        if (tag.Count > 0)
                        {
                            // Look for the heading text
                            Attribute att = tag["id"];
                            if (att != null && att.Value == "headingtext")
                            {
                                getThis = true;
                            }
                        } // end attribute List
                    }
                }
                else if (getThis) //no tags - just text
                {
                    ans += c;
                }
            }
            //error occur - return empty
            return "";
        }
            
    }
}
