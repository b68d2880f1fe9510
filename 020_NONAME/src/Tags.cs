using System;
using System.IO;
using System.Windows.Forms;
using System.Collections.Generic;

namespace NO_NAME
{
    class Tags
    {
        public struct Tag
        {
            public int ID; // The tags IDs as an int.
            public int MetaOffset; // Where the tags meta is located (File offset).
            public int MetaSize; // How big the tag is per its meta (not ondisk).
            public string Type; // The tags type.
            public string Path; // The tags file path.
        };
        public static Tag[] TagsList;

        public static List<string> TagTypes = new List<string>();

        public static void LoadTags(string mPath)
        {
            var TagMan = new BinaryReader(new FileStream(mPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)); // Open a BinReader on the specified map.
            try
            {

            // Load Tag Information:
            TagMan.BaseStream.Position = Offset.OffsetOfObjectIndex; // Jump to where the tag indexes are located.

            TagsList = new Tag[Offset.ObjectCount]; // Define the array of tags based on the maps tag count.
            // Cleared so that types from a previously loaded map don't remain.
            Tags.TagTypes.Clear();

            // Each index entry is 16 bytes: type, ID, meta offset and meta size, four bytes each.
            for (int i = 0; i < Offset.ObjectCount; i++) // Loop 'n' times where *n* equals the amount of tags in a map.
            {
                // The type's four characters are stored back to front, so "paew" becomes "weap",
                // the form that the weapon filter and FindTagIndexByTypeAndPath compare against.
                TagsList[i].Type = Reverse(new string(TagMan.ReadChars(4))); // Read the tag type and reverse it.

                // Each type is kept once, in first-seen order.
                if (!TagTypes.Contains(TagsList[i].Type))
                    TagTypes.Add(TagsList[i].Type);

                TagsList[i].ID = TagMan.ReadInt32(); // Read its ID hex.
                // The raw pointer is reduced by Offset.SecondaryMagic so that MetaOffset can be
                // used directly as a position in this file.
                TagsList[i].MetaOffset = (TagMan.ReadInt32() - Offset.SecondaryMagic); // Meta Offset.
                TagsList[i].MetaSize = TagMan.ReadInt32(); // Grab the tags meta size.
            }

            // Load Tag Paths:
            TagMan.BaseStream.Position = Offset.FileStringsOffset; // Jump to where the tag filepaths are located.

            for (int i = 0; i < Offset.ObjectCount; i++)
            {
                char CurTagChar;

                // Paths are zero-terminated and follow the index order. A zero-length path leaves
                // Path null.
                while ((CurTagChar = TagMan.ReadChar()) != 0)
                    TagsList[i].Path += CurTagChar; // Loop through entire string and store it.
            }

            }
            finally
            {
                TagMan.Close();
            }
        }

        public static TreeNode[] LoadWeapTagsIntoTreenodes()
        {
            // Grab all the .weapon tags from the list (TagsList).
            TreeNode[] WeapsList = new TreeNode[1]; // define the weapon node, we will put all weapons in here.
            WeapsList[0] = new TreeNode("Weapons"); // Set the tree item to "Weapons".

            for (int i = 0; i < TagsList.Length; i++) // Loop through all tags:
            {
                if (TagsList[i].Type == "weap") // Check if it is a weapon.
                    WeapsList[0].Nodes.Add(TagsList[i].Path); // Add the weapon tag path to the list.
            }

            return WeapsList;
        }

        /// <summary>
        /// The match is exact and case-sensitive. The result is -1 when no tag matches.
        /// </summary>
        public static int FindTagIndexByTypeAndPath(string type, string path)
        {
            for (int i = 0; i < Tags.TagsList.Length; i++)
            {
                if (Tags.TagsList[i].Type == type && Tags.TagsList[i].Path == path)
                {
                    return i;
                }
            }
            return -1;
        }

        public static string Reverse(string tagORstring)
        {
            char[] c = tagORstring.ToCharArray(); // Split to array.
            Array.Reverse(c); // Reverse same array.
            return new string(c); // Recombine.
        }
    }
} // the way you grab tag information is Tags.(whatever)[tagindex].(struct)
