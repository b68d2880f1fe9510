/*
 * Reads a map file's header, tag index and file table into this struct, then fills WinForms
 * controls from the loaded tags. LoadH2Map must run first: it sets objectCount and builds the
 * 1-based H2Tag array that the tree, list and lookup methods all loop over from 1 to objectCount.
 * Each tag's metadata offset is rebased by one magic value taken from the first tag.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Linq;
using System.IO;
using System.Windows.Forms;

namespace PelraLor
{
    public class H2Map
    {
        public struct H2Tag
        {
            public long TagID;
            public string TagClass;
            public long MetaOffset;
            public long MetaSize;
            public string TagPath;
        }
        public struct Halo2Map
        {
            public string MapLocation;
            public bool MapLoaded;
            public H2Map.H2Tag[] H2Tag;

            //*****MAP DATA*****//
            public long mapMagic;
            public long mapSecondaryMagic;
            public string mapName;
            public long indexOffset;
            public long indexSize;
            public long metaSize;
            public long fileTableOffset;

            //*****TAG DATA*****//
            public long primaryMagicConstantMagic;
            public long objectIndexOffset;
            public long objectCount;

            //*****LOADING*****//
            public void LoadH2Map()
            {
                // The file is opened read-only and shared for reading, and the finally block
                // closes the reader even when a read throws partway.
                BinaryReader reader = new BinaryReader(new FileStream(MapLocation, FileMode.Open, FileAccess.Read, FileShare.Read));
                try
                {
                //*****GET MAP DATA*****//
                reader.BaseStream.Position = 0x10;
                // Header fields are consecutive 32-bit ints from 0x10, held in long fields.
                indexOffset = reader.ReadInt32();
                indexSize = reader.ReadInt32();
                metaSize = reader.ReadInt32();
                reader.BaseStream.Position = 0x2C4;
                fileTableOffset = reader.ReadInt32();
                reader.BaseStream.Position = 0x198;
                mapName = "";
                char nextChar = ' ';
                // Collects characters until a NUL; ReadChar decodes with the reader's default
                // UTF-8 encoding.
                while (nextChar != 0)
                {
                    nextChar = reader.ReadChar();
                    if (nextChar != 0) mapName += Conversions.ToString(nextChar);
                }
                //*****GET INDEX DATA*****//
                reader.BaseStream.Position = indexOffset;
                primaryMagicConstantMagic = reader.ReadInt32();
                reader.BaseStream.Position += 4;
                objectIndexOffset = reader.ReadInt32();
                reader.BaseStream.Position += 0xC;
                objectCount = reader.ReadInt32();
                // Tag entries start 32 bytes past the index header, plus objectIndexOffset taken
                // relative to primaryMagicConstantMagic. For example, indexOffset 0x1000 and a
                // difference of 0x40 give 0x1060.
                long pos = indexOffset + 32 + (objectIndexOffset - primaryMagicConstantMagic);
                // Sized objectCount + 2 with slot 0 left empty, so every loop runs 1..objectCount;
                // objectCount 3 gives length 5 with slots 1 to 3 filled.
                H2Tag = new H2Map.H2Tag[(int)(objectCount + 1) + 1];
                reader.BaseStream.Position = pos;
                for (int i = 1; i <= objectCount; i++)
                {
                    // The four class characters are stored reversed, so StrReverse restores
                    // reading order.
                    H2Tag[i].TagClass = Strings.StrReverse(new string(reader.ReadChars(4)));
                    H2Tag[i].TagID = reader.ReadInt32();
                    H2Tag[i].MetaOffset = reader.ReadInt32();
                    H2Tag[i].MetaSize = reader.ReadInt32();
                }
                // Shifts every offset so the first tag's metadata lands right after the index. For
                // example, a stored 0x5000 with indexOffset 0x1000 and indexSize 0x2000 gives a
                // magic of 0x2000, and that offset becomes 0x3000.
                mapMagic = H2Tag[1].MetaOffset - (indexOffset + indexSize);
                mapSecondaryMagic = primaryMagicConstantMagic - indexOffset - 32;
                for (int i = 1; i <= objectCount; i++)
                {
                    H2Tag[i].MetaOffset = H2Tag[i].MetaOffset - mapMagic;
                }
                //*****GET FILETABLE*****//
                reader.BaseStream.Position = fileTableOffset;
                // Paths follow one another in tag order, each ending at a NUL, so the i-th path
                // belongs to the i-th index entry.
                for (int i = 1; i <= objectCount; i++)
                {
                    char tempChar = ' ';
                    while (tempChar != 0)
                    {
                        tempChar = reader.ReadChar();
                        H2Tag[i].TagPath = H2Tag[i].TagPath + Conversions.ToString(tempChar);
                    }
                }
                MapLoaded = true;
                }
                finally
                {
                    //cleanup
                    reader.Close();
                }
            }
            public void LoadIntoTreeView(TreeView TreeView1, ProgressBar ProgressBar1)
            {
                // Later lines treat Nodes[0] as this root.
                TreeView1.Nodes.Add("Map(" + mapName + ")");
                TreeView1.Sorted = true;
                // Maximum is objectCount + 1, so objectCount increments never exceed it.
                ProgressBar1.Maximum = (int)(objectCount + 1);
                ProgressBar1.Minimum = 0;
                ProgressBar1.Value = 0;
                ListBox tempListBox = new ListBox();
                //FAST NODE ADD BY TAG TYPE TECHNIQUE
                for (int i = 1; i <= objectCount; i++)
                {
                    // The hidden ListBox serves as a set of seen classes, so each class node is
                    // built once. BuildClassNode rescans every tag, so the work grows with classes
                    // times tags.
                    if (!tempListBox.Items.Contains(this.H2Tag[i].TagClass))
                    {
                        tempListBox.Items.Add(this.H2Tag[i].TagClass);
                        TreeView1.Nodes[0].Nodes.Add(BuildClassNode(this.H2Tag[i].TagClass));
                        // Lets the UI repaint between class nodes during long loads.
                        Application.DoEvents();
                    }
                    ProgressBar1.Value += 1;
                }
                tempListBox.Dispose();
                TreeView1.Nodes[0].Expand();
                ProgressBar1.Value = 0;
            }
            private TreeNode BuildClassNode(string tagClass)
            {
                TreeNode node = new TreeNode();
                node.Text = "[" + tagClass + "]";
                for (int i = 1; i <= objectCount; i++)
                {
                    // A binary comparison, so class matching is case-sensitive.
                    if (Operators.CompareString(this.H2Tag[i].TagClass, tagClass, false) == 0) node.Nodes.Add(this.H2Tag[i].TagPath);
                }
                return node;
            }
            public void LoadIntoListBox(ListBox Listbox1, ProgressBar ProgressBar1, string TagClass = "")
            {
                ProgressBar1.Maximum = (int)(objectCount + 1);
                ProgressBar1.Minimum = 0;
                ProgressBar1.Value = 0;

                // An empty TagClass lists every path. Any other value keeps only exact class
                // matches, while the bar still advances once per tag.
                if (Operators.CompareString(TagClass, "", false) == 0)
                {
                    for (int i = 1; i <= objectCount; i++)
                    {
                        Listbox1.Items.Add(this.H2Tag[i].TagPath);
                        ProgressBar1.Value += 1;
                    }
                }
                else
                {
                    for (int i = 1; i <= objectCount; i++)
                    {
                        if(Operators.CompareString(this.H2Tag[i].TagClass, TagClass, false) == 0) Listbox1.Items.Add(this.H2Tag[i].TagPath);
                        ProgressBar1.Value += 1;
                    }
                }
                ProgressBar1.Value = 0;
            }
            /// <summary>
            /// Returns the 1-based index of the first exact path match, or 0 when none matches,
            /// which is the unused slot.
            /// </summary>
            public int FindTagIndexByPath(string TagPath)
            {
                int indexPos = 0;
                for (int i = 1; i <= objectCount; i++)
                {
                    if(Operators.CompareString(this.H2Tag[i].TagPath, TagPath, false) == 0)
                    {
                        indexPos = i;
                        break;
                    }
                }
                return indexPos;
            }
        }
    }
}
