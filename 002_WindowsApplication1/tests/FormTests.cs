/*
 * Drives Form1 as a pupil would, through the Pupil helpers. Each test opens a fresh form, types
 * into TextBox1, clicks Button1, then checks Label1 and the divisor list in Details1's ListBox1.
 * The last test presses on the panel's top strip and compares cropped renderings of its glyph.
 */
using System.Drawing;
using System.Linq;
using WindowsApplication1;
using Xunit;

public class FormTests {

    /// <summary>
    /// The list filled by the same click can be read afterwards.
    /// </summary>
    private static string Test(Form1 form, string number) {
        form.TextBox1.Text = number;
        Pupil.Click(form.Button1);
        return form.Label1.Text;
    }

    [Fact]
    public void TestNumberCountsAndListsTheDivisorsOrSaysPrime() {
        using (var form = Pupil.Open(new Form1())) {
            Assert.Equal("12 has 6 divisors", Test(form, "12"));
            Assert.Equal(new[] { "1", "2", "3", "4", "6", "12" }, form.Details1.ListBox1.Items.Cast<string>());
            Assert.Equal("13 is a Prime Number", Test(form, "13"));
            Assert.Equal(new[] { "1", "13" }, form.Details1.ListBox1.Items.Cast<string>());
        }
    }

    [Fact]
    public void OneHasOneDivisorAndZeroNegativeOrTextLeaveTheLabel() {
        using (var form = Pupil.Open(new Form1())) {
            Assert.Equal("1 has 1 divisors", Test(form, "1"));
            // The label keeps the result for 1, so zero, negative and non-numeric input leave it
            // unchanged.
            Assert.Equal("1 has 1 divisors", Test(form, "0"));
            Assert.Equal("1 has 1 divisors", Test(form, "-4"));
            Assert.Equal("1 has 1 divisors", Test(form, "abc"));
            Assert.Equal("36 has 9 divisors", Test(form, "36"));
        }
    }

    private static Bitmap Glyph(details panel) {
        var shot = new Bitmap(panel.Width, panel.Height);
        panel.DrawToBitmap(shot, new Rectangle(0, 0, panel.Width, panel.Height));
        // Crops the 15 by 15 square at x 24 on the panel's top edge; presses at x 31, y 7 fall
        // inside it.
        return shot.Clone(new Rectangle(24, 0, 15, 15), shot.PixelFormat);
    }

    private static bool Same(Bitmap a, Bitmap b) {
        // Both bitmaps come from Glyph, so both are 15 by 15 and every pixel is compared.
        for (int x = 0; x < a.Width; x++)
            for (int y = 0; y < a.Height; y++)
                if (a.GetPixel(x, y) != b.GetPixel(x, y)) return false;
        return true;
    }

    [Fact]
    public void TheCircleUnfoldsAndFoldsThePanelWithItsGlyph() {
        using (var form = Pupil.Open(new Form1())) {
            var panel = form.Details1;
            Assert.Equal(15, panel.Height);
            // Folded, the form ends below the panel but above its list, hiding the list.
            Assert.True(form.ClientSize.Height >= panel.Bottom && form.ClientSize.Height < panel.Top + panel.ListBox1.Top);
            var folded = Glyph(panel);
            // A press at x 100, outside the glyph square, must leave the panel folded.
            Pupil.PressAt(panel, 100, 7);
            Assert.Equal(15, panel.Height);
            Pupil.PressAt(panel, 31, 7);
            Assert.Equal(255, panel.Height);
            Assert.True(form.ClientSize.Height >= panel.Bottom);
            Assert.False(Same(folded, Glyph(panel)));
            Pupil.PressAt(panel, 31, 7);
            Assert.Equal(15, panel.Height);
            Assert.True(Same(folded, Glyph(panel)));
        }
    }
}
