/*
 * Runs WindowsApplication3's randomizer form against TestMap files and reads the raw index entries
 * back to see which tags were shuffled. Dialogs answers the browse dialogs with the map path and
 * records each message shown, which the tests compare with the summary and signature texts.
 */
using System.IO;
using System.Linq;
using System.Windows.Forms;
using TestMaps;
using Xunit;
using WindowsApplication3;

public class WindowsApplication3Tests
{
    // Tags of the kinds the randomizer knows, each with its own size.
    static string Map(out TestMap m)
    {
        m = new TestMap();
        foreach (var c in new[] { "proj", "shad", "proj", "vehc", "effe", "proj", "itmc", "vehc" })
            m.Add(c, "tags\\" + c + m.Tags.Count, 16 * (m.Tags.Count + 1));
        return m.Save();
    }

    // Browse to the map, check the kinds, Randomize; then every entry keeps its ID, the checked
    // kinds hold (pointer, size) pairs of their own group and the others are unchanged.
    static void RandomizeAndCheck(string path, TestMap m, System.Func<Form1, CheckBox> kind, params string[] group)
    {
        using (var f = new Form1())
        {
            f.Show();
            f.Button1.PerformClick();
            Assert.Equal(path, f.TextBox1.Text);
            kind(f).Checked = true;
            f.Button2.PerformClick();
        }
        var b = File.ReadAllBytes(path);
        // Index entries are 16 bytes: the ID at +4, the meta pointer at +8 and the meta size at
        // +12.
        var pairs = m.Tags.Select((t, i) => new { t, e = m.EntriesOffset + i * 16 }).ToList();
        var mine = m.Tags.Where(t => group.Contains(t.Cls)).Select(t => (t.Pointer, t.Meta.Length)).ToList();
        foreach (var x in pairs)
        {
            var now = (System.BitConverter.ToInt32(b, x.e + 8), System.BitConverter.ToInt32(b, x.e + 12));
            Assert.Equal(x.t.Id, System.BitConverter.ToInt32(b, x.e + 4));
            // A checked entry must now hold a pair that some tag of its group had before.
            if (group.Contains(x.t.Cls)) Assert.Contains(now, mine);
            else Assert.Equal((x.t.Pointer, x.t.Meta.Length), now);
        }
    }

    [Fact]
    public void RandomizesProjectilesAndResigns()
    {
        var path = Map(out var m);
        // Two answers, one for each Form1 whose browse button is clicked.
        using (var d = new Dialogs(path, path))
        {
            RandomizeAndCheck(path, m, f => f.CheckBox1, "proj");
            Assert.Equal("Randomized 3 items: 3 projectiles, 0 effects, 0 shaders, and 0 containers.", d.Shown.Single());
            using (var f = new Form1())
            {
                f.Show();
                f.Button1.PerformClick();
                f.Button4.PerformClick();
            }
            var sig = TestMap.Signature(File.ReadAllBytes(path));
            // The new signature must be stored as an Int32 at offset 720 of the file.
            Assert.Equal(sig, TestMap.ReadInt32(path, 720));
            Assert.Equal("Done. New signature is " + sig, d.Shown.Last());
        }
    }

    // Vehicle and item containers (vehc, itmc) are one group.
    [Fact]
    public void ContainersShuffleAmongVehcAndItmc()
    {
        var path = Map(out var m);
        using (var d = new Dialogs(path))
        {
            // Two vehc tags and one itmc tag make the three containers.
            RandomizeAndCheck(path, m, f => f.CheckBox4, "vehc", "itmc");
            Assert.Equal("Randomized 3 items: 0 projectiles, 0 effects, 0 shaders, and 3 containers.", d.Shown.Single());
        }
    }
}
