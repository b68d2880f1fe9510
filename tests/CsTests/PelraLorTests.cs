/*
 * Loads a three-tag map with PelraLor's Halo2Map and checks its tree view, its weap list box, its
 * path search and one tag's meta offset.
 */
using System.Linq;
using System.Windows.Forms;
using TestMaps;
using Xunit;

public class PelraLorTests
{
    [Fact]
    public void LoadsFillsTreeAndListAndFindsAPath()
    {
        var m = new TestMap();
        m.Add("matg", "globals\\globals", 16);
        m.Add("weap", "objects\\weapons\\rifle\\battle_rifle", 16);
        m.Add("weap", "objects\\weapons\\pistol\\magnum", 16);
        var map = new PelraLor.H2Map.Halo2Map { MapLocation = m.Save() };
        map.LoadH2Map();
        var tree = new TreeView();
        var list = new ListBox();
        var bar = new ProgressBar();
        map.LoadIntoTreeView(tree, bar);
        Assert.Equal("Map(testmap)", tree.Nodes[0].Text);
        var weap = tree.Nodes[0].Nodes.Cast<TreeNode>().Single(n => n.Text == "[weap]");
        Assert.Equal(2, weap.Nodes.Count);
        map.LoadIntoListBox(list, bar, "weap");
        // Listed paths keep their trailing null character, so a search must include it.
        Assert.Equal(new object[] { "objects\\weapons\\rifle\\battle_rifle\0", "objects\\weapons\\pistol\\magnum\0" }, list.Items.Cast<object>());
        // Magnum, the third tag added, sits at H2Tag index 3; without the null, the search gives
        // 0.
        Assert.Equal(3, map.FindTagIndexByPath("objects\\weapons\\pistol\\magnum\0"));
        Assert.Equal(0, map.FindTagIndexByPath("objects\\weapons\\pistol\\magnum"));
        Assert.Equal(m.MetaStart + 32, map.H2Tag[3].MetaOffset);
    }
}
