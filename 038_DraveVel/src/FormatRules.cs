/*
 * Decides how dictated text is spaced, capitalized and punctuated when inserted between existing
 * text. The text before and the text after the insertion point are each reduced to a code of
 * letter, space and sentence-end symbols. The pre-text code picks capitalization and a leading
 * space. The post-text code then adds a trailing period and/or space, partly depending on whether
 * capitalization was picked.
 */
using System;
using System.Collections.Generic;

namespace DraveVel
{
    public static class FormatRules
    {
        #region - Constants -
        /// <summary>
        /// These are the symbols GetFormattingCode emits, so "x." means a letter followed by a
        /// sentence end.
        /// </summary>
        private const string LETTER_CODE = "x";
        private const string END_OF_SENTENCE_CODE = ".";
        private const string SPACE_CODE = " ";
        #endregion

        [Flags]
        private enum Formatting
        {
            NoFormatting = 0,
            BeginningSpace = 1,
            Capitalization = 2,
            EndingPeriod = 4,
            EndingSpace = 8
        }

        /// <summary>
        /// Pre-text must be evaluated first because the post-text rules read the Capitalization
        /// flag it may set. Example: pre "Hello.", post "world", added "this is it" gives codes
        /// "x." and "xx", so the result is " This is it. ".
        /// </summary>
        public static string FormatText(string preText, string postText, string addedText)
        {
            var formatting = Formatting.NoFormatting;

            // Build formatting based on what is pre-text
            formatting = BuildFormattingFromPreText(preText, formatting);

            // Build formatting based on what is post-text
            formatting = BuildFormattingFromPostText(postText, formatting);

            // Return formatted added text
            return FormatText(addedText, formatting);
        }

        private static Formatting BuildFormattingFromPreText(string preText, Formatting formatting)
        {
            var preCode = GetFormattingCode(preText, true);
            if (new List<string> { "x.", " .", "." }.Contains(preCode))
                return formatting |= (Formatting.Capitalization | Formatting.BeginningSpace);
            // The code "x " (letter then space) matches no list and adds nothing, while an empty
            // pre-text falls into the Capitalization case.
            if (new List<string> { ".x", " x", "xx", "..", LETTER_CODE }.Contains(preCode))
                return formatting |= Formatting.BeginningSpace;
            if (new List<string> { ". ", "  ", SPACE_CODE, "" }.Contains(preCode))
                return formatting |= Formatting.Capitalization;
            return formatting;
        }

        private static Formatting BuildFormattingFromPostText(string postText, Formatting formatting)
        {
            var postCode = GetFormattingCode(postText, false);

            // When the added text starts a new sentence and a word follows, a period closes it
            // before the separating space.
            if (new List<string> { "x.", "x ", "xx", LETTER_CODE }.Contains(postCode))
                return formatting |= (formatting.HasFlag(Formatting.Capitalization) ?
                    Formatting.EndingPeriod | Formatting.EndingSpace :
                    Formatting.EndingSpace);

            if (new List<string> { " x", " .", "  ", SPACE_CODE, "" }.Contains(postCode))
                return formatting.HasFlag(Formatting.Capitalization) ?
                    formatting |= Formatting.EndingPeriod :
                    formatting;
            return formatting;
        }

        private static string FormatText(string text, Formatting formatting)
        {
            // Capitalizing must happen before the space is prepended, since it changes index 0;
            // single-character text is never capitalized. The period is appended before the
            // trailing space.
            if (text.Length > 1 && formatting.HasFlag(Formatting.Capitalization))
                text = UpperCaseFirstCharacter(text);
            if (formatting.HasFlag(Formatting.BeginningSpace))
                text = SPACE_CODE + text;
            if (formatting.HasFlag(Formatting.EndingPeriod))
                text = text + END_OF_SENTENCE_CODE;
            if (formatting.HasFlag(Formatting.EndingSpace))
                text = text + SPACE_CODE;
            return text;
        }

        private static string GetFormattingCode(string text, bool useEndOfString)
        {
            var code = String.Empty;
            // Longer texts are cut to the two characters nearest the insertion point: the last two
            // of the pre-text or the first two of the post-text. Shorter texts give a code of zero
            // to two symbols.
            var textForCode = (text.Length > 2 ?
                (useEndOfString ?
                    text.Substring(text.Length - 2, 2) :
                    text.Substring(0, 2)) :
                text).ToCharArray();
            foreach (var character in textForCode)
            {
                switch (character)
                {
                    case ' ':
                        code += SPACE_CODE;
                        break;
                    case '.':
                    case '?':
                    case '!':
                        code += END_OF_SENTENCE_CODE;
                        break;
                    default:
                        code += LETTER_CODE;
                        break;
                }
            }
            return code;
        }

        private static string UpperCaseFirstCharacter(this string str)
        {
            if (String.IsNullOrEmpty(str))
                return String.Empty;
            var characters = str.ToCharArray();
            characters[0] = Char.ToUpper(characters[0]);
            return new string(characters);
        }
    }
}
