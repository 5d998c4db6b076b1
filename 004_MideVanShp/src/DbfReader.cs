using System;
using System.Globalization;
using System.IO;
using System.Text;

namespace MideVan.Shp
{
    /// <summary>
    ///     contiene met.per la lettura dei files shp/shx/dbf
    /// </summary>
    internal sealed class DbfReader
    {
        /// <summary>
        ///     stream di lettura associato
        /// </summary>
        private Stream m_sw;

        /// <summary>
        ///     inizializza un nuovo oggetto <see cref="DbfReader" />
        /// </summary>
        internal DbfReader()
            : this(null)
        {
        }

        /// <summary>
        ///     inizializza un nuovo oggetto <see cref="DbfReader" />
        ///     assegnando lo stream di lettura
        /// </summary>
        /// <param name="sw">stream da associare</param>
        internal DbfReader(Stream sw)
        {
            m_sw = sw;
        }

        /// <summary>
        ///     legge l'intestazione del file
        /// </summary>
        /// <param name="h">oggetto <see cref="DbfFileHeader" /> da impostare</param>
        internal void ReadFileHeader(DbfFileHeader h)
        {
            // signature (1 byte)
            Convert.ToByte(m_sw.ReadByte());

            // date of last update (yymmdd) (3 bytes)
            h.Year = Convert.ToByte(m_sw.ReadByte());
            h.Month = Convert.ToByte(m_sw.ReadByte());
            h.Day = Convert.ToByte(m_sw.ReadByte());

            // number of records in file (4 bytes)
            h.RecordCount = ShpHelper.ReadInt32Le(m_sw);
            
            // length of header structure (2 bytes)
            h.HeaderLength = ShpHelper.ReadInt16Le(m_sw);
            
            // length of each record (2 bytes)
            h.LengthPerRecord = ShpHelper.ReadInt16Le(m_sw);

            // reserved (20 bytes)
            for(int i = 0; i < 20; i++)
                m_sw.ReadByte();

            // field descriptor array
            int num = h.HeaderLength - 33;
            num /= 32;
            h.Fields.Clear();

            for(int i = 0; i < num; i++)
            {
                // field name (fino a 10 bytes, eccedenza filled with 0x0)
                string name = ReadFieldDescriptorName();
                // field type, field byte/dec length, last 14 bytes all reserved
                DBaseFieldType ft;
                byte bl;
                byte dec;

                ReadFieldDescriptorType(out ft, out bl, out dec);

                switch(ft)
                {
                case DBaseFieldType.String:
                    h.Fields.Add(new DbfString(name, bl));
                    break;

                case DBaseFieldType.Integer:
                    h.Fields.Add(new DbfInteger(name, bl));
                    break;

                case DBaseFieldType.Double:
                    h.Fields.Add(new DbfDouble(name, bl, dec));
                    break;

                case DBaseFieldType.Logical:
                    h.Fields.Add(new DbfBoolean(name));
                    break;

                default:
                    h.Fields.Add(new DbfUnknown(name, bl));
                    break;
                }
            }
            // header terminator character
            m_sw.ReadByte();
        }

        /// <summary>
        ///     legge i dati tabulari
        /// </summary>
        /// <param name="h">oggetto <see cref="DbfFileHeader" /> da utilizzare</param>
        /// <param name="t">oggetto <see cref="DbfTable" /> da impostare</param>
        internal void ReadRecords(DbfFileHeader h, DbfTable t)
        {
            for(int i = 0, num = h.RecordCount; i < num; i++)
            {
                // deleted flag (1 byte): 0x20 = not deleted; 0x2A = deleted
                m_sw.ReadByte();

                object[] record = new object[h.Fields.Count];

                for(int k = 0; k < h.Fields.Count; k++)
                {
                    switch(h.Fields[k].FieldType)
                    {
                    case DBaseFieldType.String:
                        record[k] = ReadStringRecord(Convert.ToByte(h.Fields[k].ByteLength));
                        break;

                    case DBaseFieldType.Integer:
                        record[k] = ReadIntegerRecord(((DbfInteger)h.Fields[k]).StoredWidth) ?? 0;
                        break;

                    case DBaseFieldType.Double:
                        DbfDouble dbl = h.Fields[k] as DbfDouble;
                        record[k] = ReadDoubleRecord(dbl.StoredWidth, dbl.Decimals) ?? 0d;
                        break;

                    case DBaseFieldType.Logical:
                        record[k] = ReadBooleanRecord();
                        break;

                    default:
                        ReadUnknownRecord(Convert.ToByte(h.Fields[k].ByteLength));
                        record[k] = null;
                        break;
                    }
                }

                // importo i record letti alla tabella
                t.SetAttributes(i + 1, record);
            }
            // carattere di fine file
            m_sw.ReadByte();
        }

        /// <summary>
        ///     lettura del nome del campo dalla struttura del file DBF
        /// </summary>
        private string ReadFieldDescriptorName()
        {
            // prepara il buffer
            byte[] string_bites = new byte[10];

            // macro per la lettura
            m_sw.Read(string_bites, 0, 10);

            // restituisce il valore letto
            int num = 0;
            for(int i = 0; i < 10; i++)
            {
                if(string_bites[i] == 0)
                    break;
                num++;
            }
            // la struttura deve contenere uno spazio per ogni campo
            // quindi legge l'ultimo carattere che serve solo per completare la struttura
            m_sw.ReadByte();

            return Encoding.ASCII.GetString(string_bites, 0, num);
        }

        /// <summary>
        ///     lettura del tipo, della lunghezza e dei decimali
        ///     del campo dalla struttura del file DBF
        /// </summary>
        private void ReadFieldDescriptorType(out DBaseFieldType ft, out byte len, out byte dec)
        {
            // default per il tipo di campo
            ft = DBaseFieldType.Unknown;
            len = 0;
            dec = 0;

            // preparazione buffer e macro di lettura
            byte[] field_type = new byte[1];
            m_sw.Read(field_type, 0, 1);
            
            // 4 bytes riservati
            for(int i = 0; i < 4; i++)
                m_sw.ReadByte();

            // lunghezza
            len = Convert.ToByte(m_sw.ReadByte());

            // decimali
            dec = Convert.ToByte(m_sw.ReadByte());

            // le ultime 14 posizioni sono riservati
            for(int i = 0; i < 14; i++)
                m_sw.ReadByte();

            // conversione in stringa
            string eff_ft = Encoding.ASCII.GetString(field_type, 0, 1);

            // convertiamo il byte nel tipo
            if(string.Compare(eff_ft, "C", true) == 0) ft = DBaseFieldType.String;
            else if(string.Compare(eff_ft, "N", true) == 0) 
            {
                if(dec == 0) ft = DBaseFieldType.Integer;
                else ft = DBaseFieldType.Double;
            }
            else if(string.Compare(eff_ft, "L", true) == 0) ft = DBaseFieldType.Logical;
        }

        /// <summary>
        ///     lettura di un record sconosciuto dalla struttura del file DBF
        /// </summary>
        /// <param name="w">numero di caratteri del record</param>
        private void ReadUnknownRecord(byte w)
        {
            // creiamo il buffer e leggiamo al suo interno
            // il numero di caratteri necessario per il record
            byte[] unkn = new byte[w];
            m_sw.Read(unkn, 0, w);
        }

        /// <summary>
        ///     lettura di un record stringa dalla struttura del file DBF
        /// </summary>
        /// <param name="w">numero di caratteri del record</param>
        private string ReadStringRecord(byte w)
        {
            // legge l'effettiva quantità di caratteri necessari
            string ss = ReadStringAsAscii(w);
            
            // verifica del risultato
            if(string.IsNullOrWhiteSpace(ss))
                return string.Empty;
            return ss.Trim();
        }

        /// <summary>
        ///     lettura di un record intero dalla struttura del file DBF
        /// </summary>
        /// <param name="w">numero di caratteri del record</param>
        private int? ReadIntegerRecord(byte w)
        {
            // legge l'effettiva quantità di caratteri necessari
            string ss = ReadStringAsAscii(w);

            // verifica del risultato
            if(string.IsNullOrEmpty(ss))
                return null;
            int num;
            if(!int.TryParse(ss, out num))
                return null;
            return num;
        }

        /// <summary>
        ///     lettura di un record double dalla struttura del file DBF
        /// </summary>
        /// <param name="w">numero di caratteri complessivo del record</param>
        /// <param name="d">numero di caratteri decimali del record</param>
        internal double? ReadDoubleRecord(byte w, byte d)
        {
            // legge l'effettiva quantità di caratteri necessari
            string ss = ReadStringAsAscii(w);

            // verifica del risultato
            if(string.IsNullOrEmpty(ss))
                return null;
            double num;
            if(!double.TryParse(ss, NumberStyles.Float, CultureInfo.InvariantCulture, out num))
                return null;
            return num;
        }

        /// <summary>
        ///     lettura di un record logico dalla struttura del file DBF
        /// </summary>
        internal bool ReadBooleanRecord()
        {
            // legge direttamente il valore da un solo carattere
            byte[] buff = new byte[1];
            m_sw.Read(buff, 0, 1);
            
            // conversione in stringa
            string ret = Encoding.ASCII.GetString(buff, 0, 1);

            // analizza e restisce
            if(string.Compare(ret, "T", true) == 0)
                return true;
            return false;
        }

        /// <summary>
        ///     legge la quantità di byte direttamente
        ///     dalla struttura del file DBF
        /// </summary>
        /// <param name="w">quantità di byte da leggere</param>
        private string ReadStringAsAscii(byte w)
        {
            // legge il numero di caratteri necessari
            byte[] ba = new byte[w];
            m_sw.Read(ba, 0, w);
            // intercetta il carattere "0" valore di filled per tabulare
            // cicla per capire quanto il nome è lungo
            int actual = 0;
            for(int i = 0; i < w; i++)
            {
                if(ba[i] == 0)
                    break;
                actual++;
            }
            if(actual == 0)
                return string.Empty;
            // conversione in stringa
            return Encoding.ASCII.GetString(ba, 0, actual);
        }
    }
}
