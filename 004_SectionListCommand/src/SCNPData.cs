namespace SectionListCommand
{
    /// <summary>
    /// The licence's option flags. They stay false until the start sets them from a passed licence
    /// check (or a test sets them itself).
    /// </summary>
    public static class SCNPData
    {
        public static bool OptionFlag2;
        public static bool OptionFlag3;
        public static bool OptionFlag4;
    }
}
