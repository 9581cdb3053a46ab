/*
 * Reads a library of structural section shapes from a file beside the executable into a Hashtable
 * of SectionType records keyed by label. Load parses a binary layout: a header holding version,
 * unit code and shape count, then fixed-size records whose first five dimension floats go to
 * different fields depending on the two-character shape type, followed by section properties.
 * Load2 parses a tab-separated text layout with one shape per line in a fixed column order. Both
 * add to the same Sections table without clearing it first, close their reader in finally, and
 * handle only a missing file, which empties the table.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace FileLoaders.Libs.Sections
{
    /// <summary>
    /// Plain record for one shape; fields a loader doesn't fill stay 0, and Load2 never sets SH.
    /// </summary>
    [System.Serializable()]
    public class SectionType
    {
        /// <summary>
        /// Key under which the record goes into Sections, so it must be unique within the table.
        /// </summary>
        public string LABEL;
        public string CSI_SHAPE;
        public string TYPE;
        /// <summary>
        /// One of EuroProLoader's SECTION_ codes, or 0 when Load meets a type code it does not map.
        /// </summary>
        public int SH;
        public float A;
        public float D;
        public float HT;
        public float OD;
        public float BF;
        public float B;
        public float ID;
        public float TW;
        public float TF;
        public float T;
        public float TDES;
        public float DIS;
        public float KDES;
        public float X;
        public float Y;
        public float IX;
        public float ZX;
        public float ASX;
        public float IY;
        public float ZY;
        public float ASY;
        public float J;
    }

    [System.Serializable()]
    public class EuroProLoader
    {
        public string FileName;
        /// <summary>
        /// Maps LABEL to SectionType; both loaders only add, so loading the same file twice raises
        /// a duplicate-key ArgumentException from Hashtable.Add.
        /// </summary>
        public System.Collections.Hashtable Sections;

        /// <summary>
        /// These codes are mutable static fields rather than constants, which is why Load's
        /// switches match them with var patterns and when guards instead of plain case labels.
        /// </summary>
        public static int SECTION_I = 1;
        public static int SECTION_CHANNEL = 2;
        public static int SECTION_T = 3;
        public static int SECTION_ANGLE = 4;
        public static int SECTION_DBLANGLE = 5;
        public static int SECTION_BOX = 6;
        public static int SECTION_PIPE = 7;
        public static int SECTION_RECTANGULAR = 8;
        public static int SECTION_CIRCLE = 9;
        public static int SECTION_GENERAL = 10;
        public static int SECTION_DBCHANNEL = 11;


        /// <summary>
        /// Default name, resolved against the startup directory when a loader builds the path.
        /// </summary>
        public EuroProLoader()
        {
            FileName = "Euro.Pro";

            Sections = new System.Collections.Hashtable();
        }

        /// <summary>
        /// A null or empty argument keeps the default name.
        /// </summary>
        public EuroProLoader(string pFileName)
        {
            FileName = "Euro.Pro";

            Sections = new System.Collections.Hashtable();

            if ((pFileName ?? "") != (string.Empty ?? ""))
            {
                FileName = pFileName;
            }
        }

        public void Load()
        {
            // A null or empty name makes Load return at once, leaving Sections as it is.
            if ((FileName ?? "") == (string.Empty ?? ""))
            {
                return;
            }

            char[] Table = new char[41];

            int Index;

            int CountShape;

            SectionType ShapeItem;

            FileStream InputStream = null;

            BinaryReader BReader = null;

            float version;
            float units;

            float value;
            string fStr;
            float scale;

            try
            {
                // The file is looked up in the executable's directory; a missing file raises
                // FileNotFoundException here, handled by the catch below.
                InputStream = new System.IO.FileStream(Application.StartupPath + Path.DirectorySeparatorChar + FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read);

                BReader = new System.IO.BinaryReader(InputStream);

                // Skips a 40-character header field; BinaryReader decodes characters as UTF-8 by
                // default, so this is 40 bytes only when they are single-byte characters.
                BReader.ReadChars(40);

                version = BReader.ReadSingle();

                units = BReader.ReadSingle();

                // The shape count is stored as a float and rounded by Convert.ToInt32, so 12.0
                // gives 12.
                CountShape = System.Convert.ToInt32(BReader.ReadSingle());

                // Skips the rest of the header so the stream sits at the first record.
                BReader.ReadChars(68);

                // Only version 7 is accepted; this exception leaves Load, since only
                // FileNotFoundException is caught.
                if (version != 7)
                {
                    throw new Exception("Unsupported version of Euro.pro file");
                }

                // The unit code picks the divisor for length values: code 3 divides by 1000, code
                // 4 keeps values as read, code 5 divides by 100; codes 1, 2 and any other value
                // throw.
                switch (System.Convert.ToInt32(units))
                {
                    case 1:
                        throw new Exception("Unsupported units for Euro.pro file");
                    case 2:
                        throw new Exception("Unsupported units for Euro.pro file");
                    case 3:
                        scale = 1000; break;
                    case 4:
                        scale = 1; break;
                    case 5:
                        scale = 100; break;
                    default:
                        throw new Exception("Unsupported units for Euro.pro file");
                }

                // Reads exactly CountShape records; with a count of 0 the body never runs and
                // nothing is added.
                for (Index = 1; Index <= CountShape; Index++)
                {
                    ShapeItem = new SectionType();
                    
                    fStr = new string(BReader.ReadChars(40));

                    // The name is the first 36 characters of the 40-character field with trailing
                    // padding removed.
                    ShapeItem.LABEL = fStr.Substring(0, 36).TrimEnd();

                    // The last four characters are indices 36 to 39, and the first two of those,
                    // indices 36 and 37, form the type code, so a one-letter code arrives padded
                    // as "L ".
                    ShapeItem.TYPE =
                        fStr.Substring(fStr.Length - 4, 4).Substring(0, 2);

                    // Single-letter codes carry their trailing space. An unknown code matches no
                    // arm, so SH stays 0 and the dimension switches below assign nothing, yet
                    // their floats are still read, which keeps the next record aligned.
                    switch (ShapeItem.TYPE)
                    {
                        case "I ":
                            ShapeItem.SH = SECTION_I;
                            break;
                        case "W ":
                            ShapeItem.SH = SECTION_I;
                            break;
                        case "WW":
                            ShapeItem.SH = SECTION_I;
                            break;
                        case "C ":
                            ShapeItem.SH = SECTION_CHANNEL;
                            break;
                        case "T ":
                            ShapeItem.SH = SECTION_T;
                            break;
                        case "TW":
                            ShapeItem.SH = SECTION_T;
                            break;
                        case "L ":
                            ShapeItem.SH = SECTION_ANGLE;
                            break;
                        case "2L":
                            ShapeItem.SH = SECTION_DBLANGLE;
                            break;
                        case "B ":
                            ShapeItem.SH = SECTION_BOX;
                            break;
                        case "P ":
                            ShapeItem.SH = SECTION_PIPE;
                            break;
                        case "R ":
                            ShapeItem.SH = SECTION_RECTANGULAR;
                            break;
                        case "CR":
                            ShapeItem.SH = SECTION_CIRCLE;
                            break;
                        case "G ":
                            ShapeItem.SH = SECTION_GENERAL;
                            break;

                        case "SD":
                            ShapeItem.SH = SECTION_GENERAL;
                            break;

                        case "2C":
                            ShapeItem.SH = SECTION_DBCHANNEL;
                            break;
                    }

                    // First of five dimension slots: depth D for I, channel, tee, angle and double
                    // shapes, height HT for box, rectangle and general, outside diameter OD for
                    // pipe and circle. Each is divided by scale, so 300 with scale 1000 becomes
                    // 0.3.
                    value = BReader.ReadSingle();

                    switch (ShapeItem.SH)
                    {
                        case var @case when @case == SECTION_I:
                        case var case1 when case1 == SECTION_CHANNEL:
                        case var case2 when case2 == SECTION_T:
                        case var case3 when case3 == SECTION_ANGLE:
                        case var case4 when case4 == SECTION_DBLANGLE:
                        case var case5 when case5 == SECTION_DBCHANNEL:

                            ShapeItem.D = value / scale;

                            break;
                        case var case6 when case6 == SECTION_BOX:
                        case var case7 when case7 == SECTION_RECTANGULAR:
                        case var case8 when case8 == SECTION_GENERAL:
                            ShapeItem.HT = value / scale;
                            break;

                        case var case9 when case9 == SECTION_PIPE:
                        case var case10 when case10 == SECTION_CIRCLE:

                            ShapeItem.OD = value / scale;
                            break;
                    }

                    // Second slot: flange width BF for I, channel, tee and double channel, width B
                    // for angles, box, rectangle and general; pipes and circles read and discard
                    // it.
                    value = BReader.ReadSingle();

                    switch (ShapeItem.SH)
                    {
                        case var case11 when case11 == SECTION_I:
                        case var case12 when case12 == SECTION_CHANNEL:
                        case var case13 when case13 == SECTION_T:
                        case var case14 when case14 == SECTION_DBCHANNEL:

                            ShapeItem.BF = value / scale;

                            break;
                        case var case15 when case15 == SECTION_ANGLE:
                        case var case16 when case16 == SECTION_DBLANGLE:
                        case var case17 when case17 == SECTION_BOX:
                        case var case18 when case18 == SECTION_RECTANGULAR:
                        case var case19 when case19 == SECTION_GENERAL:

                            ShapeItem.B = value / scale;

                            break;
                        case var case20 when case20 == SECTION_PIPE:
                        case var case21 when case21 == SECTION_CIRCLE:
                            break;
                    }

                    // Third slot is flange thickness TF for I, channel, tee and double channel;
                    // every other kind discards it.
                    value = BReader.ReadSingle();

                    switch (ShapeItem.SH)
                    {
                        case var case22 when case22 == SECTION_I:
                        case var case23 when case23 == SECTION_CHANNEL:
                        case var case24 when case24 == SECTION_T:
                        case var case25 when case25 == SECTION_DBCHANNEL:

                            ShapeItem.TF = value / scale;

                            break;
                        case var case26 when case26 == SECTION_ANGLE:
                        case var case27 when case27 == SECTION_DBLANGLE:
                        case var case28 when case28 == SECTION_BOX:
                        case var case29 when case29 == SECTION_RECTANGULAR:
                        case var case30 when case30 == SECTION_GENERAL:
                        case var case31 when case31 == SECTION_PIPE:
                        case var case32 when case32 == SECTION_CIRCLE:

                            break;
                    }


                    // Fourth slot: web thickness TW for the flanged shapes, thickness T for angles
                    // and pipes, TDES for boxes.
                    value = BReader.ReadSingle();

                    switch (ShapeItem.SH)
                    {
                        case var case33 when case33 == SECTION_I:
                        case var case34 when case34 == SECTION_CHANNEL:
                        case var case35 when case35 == SECTION_T:
                        case var case36 when case36 == SECTION_DBCHANNEL:

                            ShapeItem.TW = value / scale;

                            break;
                        case var case37 when case37 == SECTION_ANGLE:
                        case var case38 when case38 == SECTION_DBLANGLE:
                        case var case39 when case39 == SECTION_PIPE:

                            ShapeItem.T = value / scale;

                            break;
                        // A box matches this arm first, so the later arm listing SECTION_BOX is
                        // never reached for it.
                        case var case40 when case40 == SECTION_BOX:

                            ShapeItem.TDES = value / scale;

                            break;
                        case var case41 when case41 == SECTION_BOX:
                        case var case42 when case42 == SECTION_RECTANGULAR:
                        case var case43 when case43 == SECTION_GENERAL:
                        case var case44 when case44 == SECTION_CIRCLE:

                            break;
                    }

                    // Fifth slot: KDES for the flanged and angle shapes only.
                    value = BReader.ReadSingle();

                    switch (ShapeItem.SH)
                    {
                        case var case45 when case45 == SECTION_I:
                        case var case46 when case46 == SECTION_CHANNEL:
                        case var case47 when case47 == SECTION_T:
                        case var case48 when case48 == SECTION_ANGLE:
                        case var case49 when case49 == SECTION_DBLANGLE:
                        case var case50 when case50 == SECTION_DBCHANNEL:

                            ShapeItem.KDES = value / scale;

                            break;
                        case var case51 when case51 == SECTION_BOX:
                        case var case52 when case52 == SECTION_RECTANGULAR:
                        case var case53 when case53 == SECTION_GENERAL:
                        case var case54 when case54 == SECTION_PIPE:
                        case var case55 when case55 == SECTION_CIRCLE:

                            break;
                    }

                    // The section properties from A to ZY are stored as read, without dividing by
                    // scale, unlike the dimension slots, X, Y and DIS.
                    value = BReader.ReadSingle();
                    ShapeItem.A = value;

                    value = BReader.ReadSingle();
                    ShapeItem.J = value;

                    value = BReader.ReadSingle();
                    ShapeItem.IX = value;

                    value = BReader.ReadSingle();
                    ShapeItem.IY = value;

                    value = BReader.ReadSingle();
                    ShapeItem.ASY = value;

                    value = BReader.ReadSingle();
                    ShapeItem.ASX = value;

                    value = BReader.ReadSingle();
                    ShapeItem.ZX = value;

                    value = BReader.ReadSingle();
                    ShapeItem.ZY = value;

                    value = BReader.ReadSingle();
                    ShapeItem.X = value / scale;

                    value = BReader.ReadSingle();
                    ShapeItem.Y = value / scale;

                    // Read only to move past a slot that SectionType doesn't keep.
                    value = BReader.ReadSingle();

                    value = BReader.ReadSingle();
                    ShapeItem.DIS = value / scale;

                    // The last three floats are skipped the same way, so each record consumes 40
                    // characters plus 20 floats.
                    value = BReader.ReadSingle();

                    value = BReader.ReadSingle();

                    value = BReader.ReadSingle();

                    // Hashtable.Add throws on a label already present; that exception leaves Load
                    // with the earlier records of this file still in Sections.
                    Sections.Add(ShapeItem.LABEL, ShapeItem);
                }
            }
            catch (FileNotFoundException FNF)
            {
                // Only a missing file is handled here, and it clears the whole table, including
                // entries from earlier loads.
                Sections.Clear();
            }
            finally
            {
                // Closing the BinaryReader also closes InputStream; the null check covers a
                // failure before the reader was created.
                if (BReader != null)
                {
                    BReader.Close();
                }
            }
        }

        public void Load2()
        {
            // Same null or empty guard as Load.
            if ((FileName ?? "") == (string.Empty ?? ""))
            {
                return;
            }

            string inStr;

            const char TAB = '\t';

            char[] delimiters = {TAB};

            string[] parts;

            SectionType ShapeItem;

            StreamReader SReader = null;

            try
            {
                // Text is decoded with Encoding.Default and read from the executable's directory.
                SReader = new System.IO.StreamReader(Application.StartupPath + Path.DirectorySeparatorChar + FileName, System.Text.Encoding.Default);
                // These five calls discard header rows; a shorter file simply leaves the loop
                // below with nothing to read.
                SReader.ReadLine();

                SReader.ReadLine();

                SReader.ReadLine();

                SReader.ReadLine();

                SReader.ReadLine();

                // Peek returns -1 at end of stream, so the loop runs once per remaining line.
                while (SReader.Peek() > -1)
                {
                    inStr = SReader.ReadLine();

                    // Only truly empty lines are skipped; a line of spaces goes on to be parsed.
                    if ((inStr ?? "") != (string.Empty ?? ""))
                    {
                        // Columns are split on tabs only; a line with fewer than 25 fields throws
                        // IndexOutOfRangeException, which is not caught.
                        parts = inStr.Split(delimiters);

                        ShapeItem = new SectionType();

                        // The first three columns are kept as text; SH is never set by this
                        // loader, so it stays 0.
                        ShapeItem.CSI_SHAPE = parts[0];
                        ShapeItem.TYPE = parts[1];
                        ShapeItem.LABEL = parts[2];

                        // Every numeric column is parsed by Convert.ToSingle with the current
                        // culture's number format and divided by 1000, section properties
                        // included, so "250" becomes 0.25.
                        ShapeItem.A = System.Convert.ToSingle(parts[3]) / 1000;

                        ShapeItem.D = System.Convert.ToSingle(parts[4]) / 1000;

                        ShapeItem.HT = System.Convert.ToSingle(parts[5]) / 1000;

                        ShapeItem.OD = System.Convert.ToSingle(parts[6]) / 1000;

                        ShapeItem.BF = System.Convert.ToSingle(parts[7]) / 1000;

                        ShapeItem.B = System.Convert.ToSingle(parts[8]) / 1000;

                        ShapeItem.ID = System.Convert.ToSingle(parts[9]) / 1000;

                        ShapeItem.TW = System.Convert.ToSingle(parts[10]) / 1000;

                        ShapeItem.TF = System.Convert.ToSingle(parts[11]) / 1000;

                        ShapeItem.T = System.Convert.ToSingle(parts[12]) / 1000;

                        ShapeItem.TDES = System.Convert.ToSingle(parts[13]) / 1000;
                        ShapeItem.DIS = System.Convert.ToSingle(parts[14]) / 1000;

                        ShapeItem.KDES = System.Convert.ToSingle(parts[15]) / 1000;

                        ShapeItem.X = System.Convert.ToSingle(parts[16]) / 1000;

                        ShapeItem.Y = System.Convert.ToSingle(parts[17]) / 1000;

                        ShapeItem.IX = System.Convert.ToSingle(parts[18]) / 1000;
                        ShapeItem.ZX = System.Convert.ToSingle(parts[19]) / 1000;

                        ShapeItem.ASX = System.Convert.ToSingle(parts[20]) / 1000;

                        ShapeItem.IY = System.Convert.ToSingle(parts[21]) / 1000;

                        ShapeItem.ZY = System.Convert.ToSingle(parts[22]) / 1000;

                        ShapeItem.ASY = System.Convert.ToSingle(parts[23]) / 1000;

                        ShapeItem.J = System.Convert.ToSingle(parts[24]) / 1000;

                        // A repeated label throws from Hashtable.Add, as in Load.
                        Sections.Add(ShapeItem.LABEL, ShapeItem);
                    }
                }
            }
            catch (FileNotFoundException FNF)
            {
                // As in Load, a missing file empties Sections.
                Sections.Clear();
            }
            finally
            {
                if (SReader != null)
                {
                    SReader.Close();
                }
            }
        }
    }
}
