namespace NO_NAME
{
    // Where Tags.LoadTags finds the tag index and the paths of the open map; Form1 sets these.
    static class Offset
    {
        public static int OffsetOfObjectIndex; // File offset of the first 16-byte index entry.
        public static int ObjectCount; // The map's tag count.
        public static int SecondaryMagic; // Stored meta pointer minus its file offset.
        public static int FileStringsOffset; // File offset of the tag paths.
    }
}
