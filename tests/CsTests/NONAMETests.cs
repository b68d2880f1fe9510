/*
 * Drives NO_NAME's Form1 through its open button against maps built by TestMap, then checks the
 * static Tags lists and the tree. Opened shows the form and lets Dialogs answer the file dialog;
 * WeaponsMap holds four tags, two of them weapons.
 */
using System.Linq;
using System.Windows.Forms;
using NO_NAME;
using TestMaps;
using Xunit;

public class NONAMETests
{
    static TestMap WeaponsMap()
    {
        var m = new TestMap();
        m.Add("matg", "globals\\globals", 16);
        m.Add("weap", "objects\\weapons\\rifle\\battle_rifle", 24);
        m.Add("vehi", "objects\\vehicles\\warthog\\warthog", 16);
        m.Add("weap", "objects\\weapons\\pistol\\magnum", 8);
        return m;
    }

    static Form1 Opened(string path)
    {
        var f = new Form1();
        // PerformClick does nothing unless the button can be selected, which needs the form shown.
        f.Show();
        using (new Dialogs(path))
            f.button1.PerformClick();
        return f;
    }

    [Fact]
    public void OpenLoadsTheTagsAndShowsTheWeapons()
    {
        var m = WeaponsMap();
        using (var f = Opened(m.Save()))
        {
            Assert.Equal(4, Tags.TagsList.Length);
            var t = Tags.TagsList[3];
            Assert.Equal(new object[] { "weap", m.Tags[3].Id, m.Tags[3].Offset, 8, "objects\\weapons\\pistol\\magnum" },
                         new object[] { t.Type, t.ID, t.MetaOffset, t.MetaSize, t.Path });
            // Each type appears once, in first-seen order, so the second weap adds nothing.
            Assert.Equal(new[] { "matg", "weap", "vehi" }, Tags.TagTypes);
            var root = Assert.Single(f.treeView1.Nodes.Cast<TreeNode>());
            Assert.Equal("Weapons", root.Text);
            Assert.Equal(new[] { "objects\\weapons\\rifle\\battle_rifle", "objects\\weapons\\pistol\\magnum" },
                         root.Nodes.Cast<TreeNode>().Select(n => n.Text));
        }
    }

    [Fact]
    public void FindsATagByTypeAndPath()
    {
        using (Opened(WeaponsMap().Save()))
        {
            Assert.Equal(2, Tags.FindTagIndexByTypeAndPath("vehi", "objects\\vehicles\\warthog\\warthog"));
            // The path exists, but only under vehi, so type and path must match on the same tag
            // for a hit.
            Assert.Equal(-1, Tags.FindTagIndexByTypeAndPath("weap", "objects\\vehicles\\warthog\\warthog"));
        }
    }

    // A second map replaces the first one's tags and types.
    [Fact]
    public void ReopeningReplacesTheTags()
    {
        var m = new TestMap();
        m.Add("bitm", "textures\\a", 16);
        using (var f = Opened(WeaponsMap().Save()))
        using (new Dialogs(m.Save()))
        {
            f.button1.PerformClick();
            Assert.Equal("textures\\a", Assert.Single(Tags.TagsList).Path);
            Assert.Equal(new[] { "bitm" }, Tags.TagTypes);
            // The Weapons root is rebuilt but empty, since the new map has no weap tags.
            Assert.Empty(f.treeView1.Nodes[0].Nodes);
        }
    }
}
