/*
 * Builds the two 19-entry color palettes and sets the static color index fields below.
 * LoadC3Palette first fills both palettes with built-in defaults and assigns the index fields. It
 * then overwrites entries from a text file in the custom folder under DolmenApp.diroot. That file
 * must hold, for each palette in turn, a header line containing PALETTE followed by 19 color
 * lines, each parsed by MyUtil.GetColorFromOldString. The return value reports only whether the
 * file was read in full; the defaults and indices are in place either way.
 */
using Dolmen;
using MyUtils;
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace TALVIVIK
{
    public class DW1Env
    {
        #region DOLMEN COLORS

        /// <summary>
        /// Each of these fields is an index into the second dimension of a palette (0 to 18). They
        /// stay 0 until LoadC3Palette assigns them.
        /// </summary>
        public static int EVI_COLOR;
        public static int COSTR_COLOR;
        public static int MOD_COLOR;
        public static int NODENAME_COLOR;
        public static int BEAMNAME_COLOR;
        public static int SHELLNAME_COLOR;
        public static int FLOORNAME_COLOR;
        public static int ELCONTNAME_COLOR;
        public static int WALLNAME_COLOR;

        #endregion

        #region CUSTOM FILES

        // clr color file!!!
        public static bool LoadC3Palette(ref Color[][] C3Palette)
        {
            // The ref array is always replaced with new arrays, so any palette the caller passed
            // in is discarded before the defaults are written.
            C3Palette = new Color[2][];

            for (int i = 0; i < 2; i ++)
            {
                C3Palette[i] = new Color[19];
            }

            C3Palette[0][0] = MyUtil.GetColorFromOldString("000000");
            C3Palette[0][1] = MyUtil.GetColorFromOldString("fffffd");
            C3Palette[0][2] = MyUtil.GetColorFromOldString("ff8000");
            C3Palette[0][3] = MyUtil.GetColorFromOldString("6200ff");
            C3Palette[0][4] = MyUtil.GetColorFromOldString("80ff00");
            C3Palette[0][5] = MyUtil.GetColorFromOldString("00ffff");
            C3Palette[0][6] = MyUtil.GetColorFromOldString("808040");
            C3Palette[0][7] = MyUtil.GetColorFromOldString("ff00ff");
            C3Palette[0][8] = MyUtil.GetColorFromOldString("fac5a0");
            C3Palette[0][9] = MyUtil.GetColorFromOldString("46a3ff");
            C3Palette[0][10] = MyUtil.GetColorFromOldString("00caca");
            C3Palette[0][11] = MyUtil.GetColorFromOldString("ffff00");
            C3Palette[0][12] = MyUtil.GetColorFromOldString("c8ff91");
            C3Palette[0][13] = MyUtil.GetColorFromOldString("0000ff");
            C3Palette[0][14] = MyUtil.GetColorFromOldString("00ff00");
            C3Palette[0][15] = MyUtil.GetColorFromOldString("808000");
            C3Palette[0][16] = MyUtil.GetColorFromOldString("ffceff");
            C3Palette[0][17] = MyUtil.GetColorFromOldString("ce00ce");
            C3Palette[0][18] = MyUtil.GetColorFromOldString("bba6e3");

            C3Palette[1][0] = MyUtil.GetColorFromOldString("dadada");
            C3Palette[1][2] = MyUtil.GetColorFromOldString("ff8000");
            C3Palette[1][3] = MyUtil.GetColorFromOldString("6200ff");
            C3Palette[1][4] = MyUtil.GetColorFromOldString("67ce00");
            C3Palette[1][5] = MyUtil.GetColorFromOldString("00eaea");
            C3Palette[1][6] = MyUtil.GetColorFromOldString("808040");
            C3Palette[1][7] = MyUtil.GetColorFromOldString("ff00ff");
            C3Palette[1][8] = MyUtil.GetColorFromOldString("f9ba91");
            C3Palette[1][9] = MyUtil.GetColorFromOldString("1a8cff");
            C3Palette[1][10] = MyUtil.GetColorFromOldString("00b0b0");
            C3Palette[1][11] = MyUtil.GetColorFromOldString("b3b300");
            C3Palette[1][12] = MyUtil.GetColorFromOldString("adff5b");
            C3Palette[1][13] = MyUtil.GetColorFromOldString("0000ff");
            C3Palette[1][14] = MyUtil.GetColorFromOldString("00ff00");
            C3Palette[1][15] = MyUtil.GetColorFromOldString("808000");
            C3Palette[1][16] = MyUtil.GetColorFromOldString("ff82ff");
            C3Palette[1][17] = MyUtil.GetColorFromOldString("ce00ce");
            C3Palette[1][18] = MyUtil.GetColorFromOldString("404080");

            // These indices are assigned before the file check, so they are set even when the
            // method returns false.
            EVI_COLOR = 11;
            COSTR_COLOR = 10;
            MOD_COLOR = 12;

            NODENAME_COLOR = 13;
            BEAMNAME_COLOR = 14;
            SHELLNAME_COLOR = 15;
            FLOORNAME_COLOR = 16;
            ELCONTNAME_COLOR = 17;
            WALLNAME_COLOR = 18;

            // The path is joined by plain string concatenation with backslash separators.
            string clrfilename = DolmenApp.diroot + "\\custom\\c3_palette.txt";
            if (!File.Exists(clrfilename))
            {
                return false;
            }

            using (StreamReader tr = File.OpenText(clrfilename)) 
            {
                string st;

                for (int i = 0; i < 2; i++) // 2 palette di colori!
                {
                    // ReadLine returns null at end of file, so a short file returns false.
                    st = tr.ReadLine()?.Trim();
                    // A bad header or a short file stops the load partway. Entries read before
                    // that point keep the file values, and the rest keep the defaults.
                    if (st == null || !st.Contains("PALETTE"))
                    {
                        return false;
                    }

                    for (int j = 0; j < 19; j++)
                    {
                        st = tr.ReadLine()?.Trim();
                        if (st == null)
                        {
                            return false;
                        }
                        // Each line is trimmed first, so spaces around the color text are ignored.
                        // Lines after the 2 headers and 38 color lines are never read.
                        C3Palette[i][j] = MyUtil.GetColorFromOldString(st);
                    }
                }
            }

            return true;
        }

        #endregion
    }
}
