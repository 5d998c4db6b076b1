/*
 * Reads the text records of an IFC file in STEP form. IFCVersion scans for the FILE_SCHEMA line
 * and returns its first quoted value, and LineOID takes a record's own number from before its '='.
 * DecodeIfcCampi joins a record that spans several lines, isolates its argument text and turns it
 * into one value per entry of a campo[] pattern, in order. It reads continuation lines from the
 * caller's StreamReader, so the caller's next ReadLine starts after the record. The IfcArg classes
 * each hold one parsed argument together with the position they are given.
 */
using System;
using System.IO;
using System.Collections;
using System.Windows.Forms;
using Lui = MyUtils.MyStringUtil;
using MyUtils;
using TALVIVIK;

namespace IFCImport
{
    /// <summary>
    /// Base of the argument kinds: each keeps charpos, the position passed in by whoever builds it,
    /// next to its parsed value.
    /// </summary>
    abstract class IfcArg
    {
        public int charpos;
        public IfcArg(int urpos)
        {
            charpos = urpos;
        }
    }
	/// <summary>
	/// An argument kept as exactly the text it is given.
	/// </summary>
	class IfcStringArg : IfcArg
	{
		public string Str;
        public IfcStringArg(string aline, int urpos)
            : base(urpos)
		{
			Str = aline;
		}
	}
    class IfcValArg : IfcArg
    {
        public double Val;
        public IfcValArg(string aline, int urpos) : base(urpos)
        {
            // The file's numbers have a decimal point, read with the invariant culture.
            Val = double.Parse(aline, System.Globalization.CultureInfo.InvariantCulture);
        }
    }
    class IfcOIDArg : IfcArg
    {
        public int OID;
        public IfcOIDArg(string aline, int urpos)
            : base(urpos)
        {
            // int.Parse throws FormatException unless the text Lui.ShiftTo returns for '#' is a
            // plain integer.
            OID = int.Parse(Lui.ShiftTo('#', aline));
        }
    }
    /// <summary>
    /// An enumeration argument, kept as the text it is given.
    /// </summary>
    class IfcEnumArg : IfcArg
    {
        public string ValEnum;
        public IfcEnumArg(string aline, int urpos)
            : base(urpos)
        {
            ValEnum = aline;
        }
    }
	partial class IFCin
	{
        private string IFCFile;
        /// <summary>
        /// Returns the first quoted value of the first line containing FILE_SCHEMA. For
        /// FILE_SCHEMA(('IFC2X3')); the apostrophe split gives "FILE_SCHEMA((", "IFC2X3" and "));",
        /// so Parole[1] is IFC2X3. A missing file shows a message box and returns null, and null is
        /// also returned when no line contains FILE_SCHEMA.
        /// </summary>
        public string IFCVersion(string FileInp)
        {
            if (!File.Exists(FileInp))
            {
                MessageBox.Show("File " + FileInp + " non trovato !", "Errore");
                return null;
            }
            string line;
            string[] Parole;
            char[] split = { '\'' };
            string version = null;
            using (StreamReader sr = File.OpenText(FileInp))
            {
                // Reading stops at the schema line or at the end of the stream, so the rest of the
                // file is never read.
                do
                {
                    line = sr.ReadLine();
                    if (line.Contains("FILE_SCHEMA"))
                    {
                        Parole = line.Split(split, StringSplitOptions.RemoveEmptyEntries);
                        version = Parole[1];
                        break;
                    }
                } while (!sr.EndOfStream);
            }
            return version;
        }
        /// <summary>
        /// Leading '#' characters are trimmed and the text before the first '=' is parsed, so
        /// "#120=IFCWALL(...)" gives 120. A line without '=' makes IndexOf return -1, and Substring
        /// then throws.
        /// </summary>
        public static int LineOID(string Line)
        {
            string line = Line.TrimStart('#');
            int eqpos = line.IndexOf('=');
            return int.Parse(line.Substring(0, eqpos));
        }
        /// <summary>
        /// campitem gives the expected kind of each argument in order. ifcvalues is cleared, then
        /// gets one entry per decoded argument: an int for OIDs (-1 when unset), a double for
        /// values (0 when unset), text for enums and strings, an ArrayList for vectors, and null
        /// for unset strings, enums or vectors. linOID receives the record's own number. Returns
        /// false when a non-string argument cannot be read as its expected kind. Decoding stops
        /// once campitem.Length values exist, and true is returned even when fewer were found.
        /// </summary>
        public static bool DecodeIfcCampi(StreamReader sr, string Line, campo[] campitem, ref int linOID, ref ArrayList ifcvalues)
        {
            string nextline;
            // Continuation lines are appended with no separator until the joined text ends with
            // ");", which closes a record.
            while (!Line.EndsWith(");"))
            {
                nextline = sr.ReadLine();
                // Leading and trailing blanks are cut, so a last line ending in blanks still ends
                // the record.
                nextline = nextline.Trim();
                Line += nextline;
            }
            linOID = LineOID(Line);
                        
            // line1 and line hold the record after Lui.ShiftTo at '(' and Lui.CloseRight at ')';
            // everything below treats line as the comma-separated argument text.
            string line1 = Lui.ShiftTo('(', Line);
            string line = Lui.CloseRight(')', line1);
            // Spaces are removed outside quoted strings only. Inside one, a doubled quote is one
            // apostrophe of the text, kept as '\u0001' until the string is stored, so that the
            // quote split below does not cut the string there; a '$' is kept as '\u0002', so that
            // a string starting with it is not read as an unset value.
            System.Text.StringBuilder testo = new System.Text.StringBuilder();
            bool inapici = false;
            for (int c = 0; c < line.Length; c++)
            {
                if (inapici && line[c] == '\'' && c + 1 < line.Length && line[c + 1] == '\'')
                {
                    testo.Append('\u0001');
                    c++;
                    continue;
                }
                if (line[c] == '\'') inapici = !inapici;
                if (inapici && line[c] == '$') testo.Append('\u0002');
                else if (inapici || line[c] != ' ') testo.Append(line[c]);
            }
            line = testo.ToString();
            char[] split = { ',' };
            char[] pfra = { '\'' };
            string resto;
            int ncampi = campitem.Length;
            ifcvalues.Clear();
            while (line.Contains("''"))
            {
                line = line.Insert(line.IndexOf("''") + 1," ");
                
            }
            // Splitting on the apostrophe makes quoted strings and the text between them
            // alternate. For 'g1',#5,'Beam',$,#7 the pieces are g1, ",#5,", Beam and ",$,#7". A
            // piece outside quotes may hold several arguments, and the loop consumes them one at a
            // time.
            string[] parole = line.Split(pfra, StringSplitOptions.RemoveEmptyEntries);
            int j;
            // ifcvalues.Count is the index of the argument being decoded, so
            // campitem[ifcvalues.Count] is its expected kind, and adding a value moves on to the
            // next kind.
            for (int i = 0; i < parole.Length && ifcvalues.Count < ncampi; i++)
            {
                // Any kind but dim0 is decoded from unquoted text in this block; dim0 arguments,
                // quoted strings or unset, are handled after it.
                if (campitem[ifcvalues.Count] != campo.dim0)
                {//ci attendiamo valori 
                    if (parole[i].StartsWith("("))
                    {//parole[i] viene trasformata per essere analizzata in variabile parole2
                        // The parenthesised list is split on commas. "$" items become null,
                        // vettOID items the int read after '#', and vettvalore items
                        // invariant-culture doubles; the whole list is added as one ArrayList
                        // entry.
                        if ((campitem[ifcvalues.Count] == campo.vettOID) || (campitem[ifcvalues.Count] == campo.vettvalore))
                        {
                            string parole2 = parole[i].TrimStart('(');
                            ArrayList vett = new ArrayList();
                            string line2 = Lui.CloseLeft(")", parole2);
                            // Text after the closing ')' and its comma is kept in resto and parsed
                            // again by stepping i back, so later arguments in the same piece are not lost.
                            resto = Lui.ShiftAfter(")", parole[i]).TrimStart(',');
                            string[] temp = line2.Split(split, StringSplitOptions.RemoveEmptyEntries);
                            for (int k = 0; k < temp.Length; k++)
                            {
                                if (temp[k].StartsWith("$"))
                                {
                                    vett.Add(null);
                                    continue;
                                }
                                if (campitem[ifcvalues.Count] == campo.vettOID)
                                {
                                    string oid = Lui.ShiftTo('#', temp[k]);
                                    int posit1 = int.Parse(oid);
                                    vett.Add(posit1);
                                    continue;
                                }
                                if (campitem[ifcvalues.Count] == campo.vettvalore)
                                {
                                    Double tempd = double.Parse(temp[k], System.Globalization.CultureInfo.InvariantCulture);
                                    vett.Add(tempd);
                                    continue;
                                }
                            }
                            ifcvalues.Add(vett);
                            if (resto != null && resto.Length > 0)
                            {
                                parole[i] = resto;
                                i--;
                            }
                            continue;
                        }
                    }
                    // OID fields get -1 and valore fields 0, so later code cannot tell an unset
                    // number from a real zero. Enum and vector fields get null.
                    if (parole[i].StartsWith("$"))
                    {
                        resto = Lui.ShiftAfter(",", parole[i]);
                        if (campitem[ifcvalues.Count] == campo.OID)
                        {
                            ifcvalues.Add(-1);
                        }
                        else if (campitem[ifcvalues.Count] == campo.valore)
                        {
                            ifcvalues.Add((Double)0);
                        }
                             
                        else if ((campitem[ifcvalues.Count] == campo.dim0) ||
                                  campitem[ifcvalues.Count] == campo.pntenum ||
                                  campitem[ifcvalues.Count] == campo.vettOID ||
                                   campitem[ifcvalues.Count] == campo.vettvalore)
                            ifcvalues.Add(null);
                    }
                    else if (parole[i].StartsWith("#") && (campitem[ifcvalues.Count] == campo.OID))
                    {
                        // The reference is stored as its number; resto keeps what Lui.ShiftAfter
                        // leaves after the first comma, for the next pass over this piece.
                        string parole2 = parole[i].TrimStart('#');
                        string line2 = Lui.CloseLeft(',', parole2);
                        resto = Lui.ShiftAfter(",", parole[i]);
                        j = int.Parse(line2);
                        ifcvalues.Add(j);
                    }
                    else if (parole[i].StartsWith(".") && (campitem[ifcvalues.Count] == campo.pntenum))
                    {
                        // Only pieces starting with '.' are accepted for pntenum, and the
                        // enumeration is stored as text.
                        string line2 = Lui.CloseLeft(",", parole[i]);
                        resto = Lui.ShiftAfter(",", parole[i]);
                        ifcvalues.Add(line2);
                    }
                    else if (campitem[ifcvalues.Count] == campo.valore)
                    {
                        // The value is parsed with the invariant culture; text that is not a
                        // number throws FormatException rather than making the method return
                        // false.
                        string line2 = Lui.CloseLeft(",", parole[i]);
                        resto = Lui.ShiftAfter(",", parole[i]);
                        Double tempd = double.Parse(line2, System.Globalization.CultureInfo.InvariantCulture);
                        ifcvalues.Add(tempd);
                    }
                    else return false;
                    if (resto != null && resto.Length > 0)
                    {
                        parole[i] = resto;
                        i--;
                    }
                     continue;
                }
                // An unset dim0 argument is stored as null. The part after "$," or ",$," is
                // decoded again on the next pass, so "$,$,#7" yields a null and then restarts on
                // what follows the first "$,".
                if (parole[i].StartsWith("$,")
                    || parole[i].StartsWith(",$,")
                    || parole[i].StartsWith("$")
                    || parole[i].StartsWith(",$"))
                {
                    ifcvalues.Add(null);
                    if (parole[i].StartsWith(",$,") && parole[i].Length > 3)
                    {
                        parole[i] = Lui.ShiftAfter(",$,", parole[i]);
                        i--;
                    }
                    else if (parole[i].StartsWith("$,") && parole[i].Length > 2)
                    {
                        parole[i] = Lui.ShiftAfter("$,", parole[i]);
                        i--;
                    }
                }
                else
                {
                    // A quoted string is stored with its apostrophes and '$' put back; the comma that
                    // opens the next piece is stripped, and a next piece made of only that comma is skipped.
                    ifcvalues.Add(parole[i].Replace('\u0001', '\'').Replace('\u0002', '$'));
                    if (i < parole.Length - 1)
                    {
                        string temp = parole[i + 1].TrimStart(',');
                        parole[i + 1] = temp;
                        if (parole[i + 1].Length == 0) i++;
                    }
                }
            }
            return true;
        }
	}
}
