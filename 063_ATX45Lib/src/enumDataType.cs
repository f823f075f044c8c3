namespace ATX45Lib
{
    /// <summary>
    /// Values 0 to 5. The declaration order fixes the numbers.
    /// </summary>
    public enum enumDataType
    {
        Text_format,
        AllText_special_format,
        AllText_full_format,
        Rich_Text_format,
        User_defined,
        HTML_format,
        // The name the converter program uses for the rich text format.
        eFormatRichText = Rich_Text_format
    }
}
