using System;
using System.IO;
using System.Windows.Forms;
using TestMaps;
using Xunit;

public class SPPFTests
{
    // A file whose section bounds (Int32s at 0x160, 0x158 and 0x10) are the given values.
    static byte[] Sections(int seed, int tend, int dstart, int cstart, int length)
    {
        var b = new byte[length];
        new Random(seed).NextBytes(b);
        BitConverter.GetBytes(tend).CopyTo(b, 0x160);
        BitConverter.GetBytes(dstart).CopyTo(b, 0x158);
        BitConverter.GetBytes(cstart).CopyTo(b, 0x10);
        return b;
    }

    // Create a patch from orig to mod, apply it to orig: orig becomes mod.
    static void RoundTrip(byte[] orig, byte[] mod)
    {
        var dir = TestMap.NewFolder();
        string o = Path.Combine(dir, "orig.map"), m = Path.Combine(dir, "mod.map"), p = Path.Combine(dir, "patch.sppf");
        File.WriteAllBytes(o, orig);
        File.WriteAllBytes(m, mod);
        var sppf = new SPPF.SPPF();
        sppf.Create(o, m, p, new ProgressBar());
        Assert.True(new FileInfo(p).Length < mod.Length / 2);
        sppf.Apply(o, p, new ProgressBar());
        Assert.Equal(mod, File.ReadAllBytes(o));
    }

    [Fact]
    public void PatchMadeByCreateTurnsTheOriginalIntoTheModdedFile()
    {
        var orig = Sections(1, 0x200, 0x300, 0x400, 0x500);
        var mod = (byte[])orig.Clone();
        // single bytes, runs with one equal byte inside, and a run to the end of each section
        foreach (var at in new[] { 0x20, 0x21, 0x23, 0x1FE, 0x1FF, 0x250, 0x252, 0x254, 0x3FC, 0x3FD, 0x3FE, 0x3FF, 0x410, 0x4FF })
            mod[at] ^= 0x5A;
        RoundTrip(orig, mod);
    }

    // Sections that shrink (a cut record) or grow (an appended record) between the two files.
    [Fact]
    public void SectionsMayShrinkOrGrow()
    {
        var orig = Sections(2, 0x200, 0x300, 0x400, 0x500);
        var mod = Sections(2, 0x200, 0x2F0, 0x420, 0x540);
        Array.Copy(orig, 0x300, mod, 0x2F0, 0x100);
        Array.Copy(orig, 0x400, mod, 0x420, 0x100);
        mod[0x205] ^= 1;
        RoundTrip(orig, mod);
    }
}
