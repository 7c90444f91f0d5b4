/*
 * Converts infrared codes between the Pronto raw hex format and several text formats: GlobalCache
 * sendir commands, Keene strings and two JalneRo command strings. Pronto raw is the hub. Each
 * Pronto-to-other converter first passes its input through ValidProntoRawFormat, then reads the
 * frequency word, the two sequence-length words and the duration words that follow them.
 * GlobalCache and Keene codes come back to Pronto through their own converters, and two helpers
 * read a repeat count out of those formats. ReturnConvertedIRCode picks a converter from an
 * integer type code, and no method keeps state between calls.
 */
using System;

namespace clsIRDatabase
{
    public class clsConverter
    {
        // rip out stuff that Pronto like to put at the end of the header
        private string ValidProntoRawFormat(string RawCode)
        {
            if(RawCode.Length<20)
                return "";
            if(RawCode.Substring(0,4)!="0000")
                return "";


            RawCode = RawCode.ToUpper();
            RawCode = RawCode.Replace("\n", string.Empty);
            RawCode = RawCode.Replace("\r", string.Empty);
            RawCode = RawCode.Replace("\n", string.Empty);

            // Words are four characters plus one separator, so separators sit at 4, 9, 14 and so
            // on. The last word needs no trailing space because the loop stops at Length.
            for (int i = 4; i < RawCode.Length; i += 5)
            {
                if(!RawCode.Substring(i,1).Equals(" "))
                    return "";
            }
            return RawCode;
        }

//===========================================================================

        public string GetRepeatFromKeeneCode(string KeeneCode)
        {
            int PaddingIndex = 0;
            int repeat = 1;
            PaddingIndex = KeeneCode.LastIndexOf("2000");
            // A "2000" that ends the string is the plain gap with nothing after it, so the default
            // stays.
            if (PaddingIndex >= 0 && PaddingIndex != KeeneCode.Length - 4)
            {
                repeat = int.Parse(KeeneCode.Substring(PaddingIndex + 13), System.Globalization.NumberStyles.AllowHexSpecifier);   
            }
            return repeat.ToString();
        }


        /// <summary>
        /// Returns the text between the fourth and fifth commas, unparsed. For
        /// "sendir,1:1,1,38000,2,1,..." that is "2". With fewer than five commas it returns "1".
        /// </summary>
        public string GetRepeatFromGlobalCacheCode(string RawCode)
        {
            string repeat = "1";
            int commas = 0;
            int prevComma = 0;
            int commaIndex = 0;

            for (int i = 0; i < RawCode.Length; i++)
            {
                if (RawCode[i].ToString() == ",")
                {
                    commas++;
                    prevComma = commaIndex;
                    commaIndex = i;
                    if (commas == 5)
                    {
                        // When the fifth comma is reached, prevComma holds the fourth. Later
                        // commas never overwrite the result.
                        repeat = RawCode.Substring(prevComma + 1, commaIndex - prevComma - 1);
                    }
                }
            }
            return repeat;
        }

//===========================================================================

        public string ConvertGlobalCacheToProntoRaw(string GCCode, int repeat)
        {
            string ProntoCode = "0000 ";
            string ParsedGCCode = "";
            int index1, index2;
            int freq = 0;
            int FirstSeq = 0;

            // The search starts at character 12, and the comma found there is taken as the one
            // before the frequency; in "sendir,1:1,1,38000,..." that comma is at 12.
            index1 = GCCode.IndexOf(",", 12);     // Get rid of first few commas
            index2 = GCCode.IndexOf(",", index1+1);
            freq = Convert.ToInt32(GCCode.Substring(index1+1, index2-index1-1));

            // Turns Hz into the Pronto frequency word: 38000 gives 4145146/38000 = 109, written
            // "006D".
            freq = 4145146/freq;
            ProntoCode = ProntoCode + string.Format("{0:X4}", freq) + " "; //convert to hex

            // Skips the repeat field, so FirstSeq is read from the offset field.
            index1 = GCCode.IndexOf(",", index2+1);     // Just skip this one
            index2 = GCCode.IndexOf(",", index1+1);
            FirstSeq = Convert.ToInt32(GCCode.Substring(index1+1, index2-index1-1));

            // An offset of 1 means the repeat starts at the first duration, so there is no
            // once-only part. Offset 35 gives (35-1)/2 = 17 pairs sent once.
            if ( FirstSeq > 1)
            {
                FirstSeq = (FirstSeq-1)/2;   // Convert to sequences and take away non-repeated part
                ProntoCode = ProntoCode + string.Format("{0:X4}", FirstSeq) + " ";
            }
            else
            {
                FirstSeq = 0;
                ProntoCode = ProntoCode + "0000 "; // send 0000 if there is no non-repeating bit
            }

            index1 = index2;
            index2 = GCCode.IndexOf(",", index1+1);
            int Repeat = 0;

            // Repeat counts the commas after the offset, which is one less than the number of
            // durations.
            while (index2 > 0)
            {
                Repeat++;
                ParsedGCCode = ParsedGCCode + string.Format("{0:X4}", Convert.ToInt32(GCCode.Substring(index1+1, index2-index1-1))) + " ";
                index1 = index2;
                index2 = GCCode.IndexOf(",", index1+1);
            }
            // The last duration has no trailing comma, so it is taken from index1 to the end.
            ParsedGCCode = ParsedGCCode + string.Format("{0:X4}", Convert.ToInt32(GCCode.Substring(index1+1)));

            // (Repeat+1)/2 is the total pair count. With 68 durations that is 34, and minus 17
            // once-only pairs it writes 0011 as the repeat-sequence length.
            ProntoCode = ProntoCode + string.Format("{0:X4}", ((Repeat+1)/2 - FirstSeq)) + " ";  // convert to hex
            ProntoCode = ProntoCode + ParsedGCCode;

            return ProntoCode;
        }

//===========================================================================

        public string ConvertProntoRawToJalneRoIRFormat(string RawCode, int IRPort, int repeat)
        {
            RawCode = ValidProntoRawFormat(RawCode);
            if (RawCode == "")
                return "";


            // Subset code, using times-26 - as per jalnero
            int freq = int.Parse(RawCode.Substring(5, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
            freq = 4145146 / freq;          // Convert to freq in Hz
            // 109 gives 38028 Hz, which rounds to 38000. Results of 1000 Hz or less are kept as
            // computed.
            if (freq > 1000)  // Check to see if freq in kHz aligned with pronto (except RF)
            {
                freq = (int)Math.Round(freq / 1000d) * 1000;
            }

            // count is the once-sequence length (offset 10) plus one. It is reset to 1 when the
            // word at offset 15, the repeat-sequence length, is zero.
            int count = 1 + int.Parse(RawCode.Substring(10, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
            if (int.Parse(RawCode.Substring(15, 4), System.Globalization.NumberStyles.AllowHexSpecifier) == 0)
            {
                count = 1;
            }   // Set count to 1 if first part is empty

            string IRSeq = "";
            // Durations start at offset 20, the fifth word.
            for (int i = 20; i < RawCode.Length; i += 5)
            {
                IRSeq = IRSeq + "," + int.Parse(RawCode.Substring(i, 4), System.Globalization.NumberStyles.AllowHexSpecifier).ToString("X");
            }

            return "IR" + IRPort.ToString("X1") + "," + freq.ToString("X") + "," + repeat.ToString("X") + "," + count.ToString("X") + IRSeq;
        }

//===========================================================================

        public string ConvertProntoRawToJalneRoCentroCIRFormat(string RawCode, int IRPort, int repeat)
        {
            RawCode = ValidProntoRawFormat(RawCode);
            if (RawCode == "")
                return "";


            // Subset code, using times-26 - as per jalnero
            int freq = int.Parse(RawCode.Substring(5, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
            freq = 4145146 / freq;          // Convert to freq in Hz
            if (freq > 1000)  // Check to see if freq in kHz aligned with pronto (except RF)
            {
                freq = (int)Math.Round(freq / 1000d) * 1000;
            }

            int count = 1 + int.Parse(RawCode.Substring(10, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
            if (int.Parse(RawCode.Substring(15, 4), System.Globalization.NumberStyles.AllowHexSpecifier) == 0)
            {
                count = 1;
            }   // Set count to 1 if first part is empty

            string IRSeq = "";
            for (int i = 20; i < RawCode.Length; i += 5)
            {
                IRSeq = IRSeq + "," + int.Parse(RawCode.Substring(i, 4), System.Globalization.NumberStyles.AllowHexSpecifier).ToString("X");
            }

            return "$IREMIT " + IRPort.ToString() + " " + freq.ToString("X") + "," + repeat.ToString("X") + "," + count.ToString("X") + IRSeq;
        }

//===========================================================================

        public string ConvertProntoRawToGlobalCache(string RawCode, string address, int repeat)
        {
            RawCode = ValidProntoRawFormat(RawCode);
            if (RawCode == "")
                return "";

            int freq = int.Parse(RawCode.Substring(5, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
            freq = 4145146 / freq;          // Convert to freq in Hz
            if (freq > 1000)  // Check to see if freq in kHz aligned with pronto (except RF)
            {
                freq = (int)Math.Round(freq / 1000d) * 1000;
            }
                
            // count is the 1-based duration offset where the repeat begins, the inverse of
            // (offset-1)/2 in ConvertGlobalCacheToProntoRaw. A once length of 17 gives 35.
            int count = 1 + 2*int.Parse(RawCode.Substring(10, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
            if (int.Parse(RawCode.Substring(15, 4), System.Globalization.NumberStyles.AllowHexSpecifier) == 0)
            {
                count = 1;
            }   // Set count to 1 if first part is empty

            string IRSeq = "";
            for (int i = 20; i < RawCode.Length; i += 5)
            {
                IRSeq = IRSeq + "," + int.Parse(RawCode.Substring(i, 4), System.Globalization.NumberStyles.AllowHexSpecifier).ToString();
            }

            return "sendir," + address + ",1," + freq.ToString() + "," + repeat.ToString() + "," + count.ToString() + IRSeq;
        }

//===========================================================================

        public string ConvertKeeneToProntoRaw(string KeeneCode, int repeat)
        {
            int IRGap = 0x2000;        // Most Keene Codes use 8192, some use variable padding
            int PaddingIndex = 0;
            PaddingIndex = KeeneCode.LastIndexOf("2000");
            // When a repeat suffix is present, the gap word 8 characters after "2000" is kept and
            // the string is cut just after "2000", so the suffix is not parsed as durations.
            if (PaddingIndex >= 0 && PaddingIndex != KeeneCode.Length - 4) 
            {
                 IRGap = int.Parse(KeeneCode.Substring (PaddingIndex + 8, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
                 KeeneCode = KeeneCode.Substring(0, PaddingIndex + 4);
            }             

            // With n words, (Length-2)/5 is n-1, so TempBytes holds exactly n words. KeeneBytes
            // has two more slots for the three Pronto header words.
            int [] TempBytes = new int [(KeeneCode.Length-2)/5 + 1];
            int [] KeeneBytes = new int [(KeeneCode.Length-2)/5 + 3] ;
            int i;
            int j = 0;
            int SeqNum = 0;

            for(i = 2; i < KeeneCode.Length; i += 5)
            {
                TempBytes[j] = int.Parse(KeeneCode.Substring(i, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
                j++;
            }

            int TimeDiv = (TempBytes[0] & (0xFF00))/256;

            // Reverses TimeDiv = 4145/freqword: 38 gives 4145/38 = 109, the original 006D.
            KeeneBytes[0] = 4145/((TempBytes[0] & (0xFF00))/256);

            SeqNum = TempBytes[0] & (0x00FF);
            KeeneBytes[1] = SeqNum;
            // The repeat-pair count is what remains of the n-1 durations after the 2*SeqNum
            // once-only ones, halved.
            KeeneBytes[2] = ((KeeneCode.Length-2)/5 - SeqNum*2)/2;

            SeqNum = KeeneBytes[1] + KeeneBytes[2];
            // Divider matches the one used when encoding, 1000/38 = 26, so each duration is
            // divided back into Pronto units.
            int Divider = 1000/TimeDiv;

            for (i = 0; i < SeqNum*2; i++)
            {
                KeeneBytes[i+3] = TempBytes[i+1]/Divider;
            }

            string ProntoCode = "0000";
            // The loop stops one short of the last duration. Its place is taken by IRGap, which is
            // appended as read, without the division.
            for (i = 0; i < SeqNum*2 + 2; i++)
            {
                ProntoCode = ProntoCode + " " + KeeneBytes[i].ToString("X4");
            }
            
            ProntoCode = ProntoCode + " " + IRGap.ToString("X4");

            return ProntoCode;
        }

//===========================================================================

        public string ConvertProntoRawToKeene(string RawCode, int repeat)
        {
            RawCode = ValidProntoRawFormat(RawCode);
            if (RawCode == "")
                return "";


            int [] TempBytes = new int [RawCode.Length/5 + 1];
            int [] ProntoBytes = new int [RawCode.Length/5 + 1];

            int i;

            int j = 0;
            int SeqNum = 0;
            for (i = 0; i < RawCode.Length; i += 5)
            {
                TempBytes[j] = int.Parse(RawCode.Substring(i, 4), System.Globalization.NumberStyles.AllowHexSpecifier);
                j++;
            }

            // Example: frequency word 109 gives TimeDiv 38, which goes into the high byte of the
            // first Keene word.
            int TimeDiv = 4145/TempBytes[1];
            
            SeqNum = TempBytes[2];
            // The low byte takes the once-sequence length, or the repeat length when there is no
            // once part.
            if (SeqNum == 0)    // Check to see if first sequence is empty - if so then use first part of main sequence
            {
                SeqNum = TempBytes[3];
            }

            ProntoBytes[0] = TimeDiv*256 + SeqNum;

            SeqNum = TempBytes[2] + TempBytes[3];

            // Durations are multiplied by 1000/TimeDiv, for example 26.
            int Divider = 1000/TimeDiv;

            ProntoBytes[1] = TempBytes[4]*Divider;   // Will need to check if gives lag
            ProntoBytes[2] = TempBytes[5]*Divider;

            // The first pair is copied above, so with P total pairs the loop copies the remaining
            // 2(P-1) durations. After the loop, ProntoBytes[i+2] is the last duration.
            SeqNum--;           // Need to scrap non repeating bit somehow, but keep non repeaters - so removing one sequence
            for (i = 0; i < SeqNum*2; i++)
            {
                ProntoBytes[i+3] = TempBytes[i+6]*Divider;
            }      
            int Gap = ProntoBytes[i+2];     // Gap is actually redundant as its calculated from the repeating part.
            ProntoBytes[i+2] = 0x2000;          // I'm guessing on Max gap

            string NewCode = "";
            for (i = 0; i < SeqNum*2 + 3; i++)
            {
                NewCode = NewCode + ProntoBytes[i].ToString("X4")+" ";
            }
            // The suffix puts the real last duration after "00" and writes repeat-1 in hex.
            // GetRepeatFromKeeneCode and ConvertKeeneToProntoRaw read it back at offsets 13 and 8
            // from "2000".
            if (repeat > 1) // add in repeat 00 to load any ir repeatable as Keene
            {
                NewCode = NewCode + "00 " + Gap.ToString("X4") + " " + (repeat-1).ToString("X") + " ";
            }

            // The "K " prefix is added and the trailing space is dropped.
            return "K " + NewCode.Substring(0, NewCode.Length-1);
        }

//===========================================================================

        public string ReturnConvertedIRCode(string RawCode, int repeat, int targetType, int Port, string address)
        {
            string ConvertedCode = "INVALID DATABASE CODE"; 
  
            switch (targetType)
            {
                case (0):
                    ConvertedCode = ConvertProntoRawToGlobalCache(RawCode, address, repeat);
                    break;

                case (1):
                    ConvertedCode = ConvertProntoRawToKeene(RawCode, repeat).ToUpper();
                    break;

                case (2):
                    ConvertedCode = RawCode;
                    break;

                case (3):
                    ConvertedCode = ConvertProntoRawToJalneRoIRFormat(RawCode, Port, repeat);
                    break;

                case (4):
                    ConvertedCode = ConvertProntoRawToJalneRoCentroCIRFormat(RawCode, Port, repeat);
                    break;

        }

            return ConvertedCode;
        }

    }
}
