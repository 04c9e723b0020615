/*
 * Reads SportIdent backup CSV exports into DatiSITempi records, one per data row, in two
 * column-naming variants. CaricaKeys turns the header row into a map from column name to index.
 * Each later row is split on ';' and read field by field through the GetData and GetTime
 * overloads, which fall back to defaults when a column is absent, the row is short or the text is
 * empty. Reading stops at end of file or at the first empty line.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;
using ExcelLibrary.SpreadSheet;
using Evnovo;

namespace Obterex.Impex
{
	public class ImportSI: ImportBase
	{
		public static ImportSI Instance = new ImportSI();

		public List<DatiSITempi> ImportBackupCSV(string file)
		{
			List<DatiSITempi> myData = new List<DatiSITempi>();
			// The true argument lets StreamReader pick the encoding from a byte order mark.
			using (var r = new System.IO.StreamReader(file, true))
			{
				var line = r.ReadLine();
				var keys = CaricaKeys(line);

				for(;;)
				{
					line = r.ReadLine();
					if (string.IsNullOrEmpty(line))
						break;
					var s = GetTempi(line, keys);
					myData.Add(s);
				}
			}

			return myData;
		}

		/// <summary>
		/// Same flow as ImportBackupCSV, but rows go through GetTempiPlus and its column names.
		/// </summary>
		public List<DatiSITempi> ImportBackupCSVPlus(string file)
		{
			List<DatiSITempi> myData = new List<DatiSITempi>();
			using (var r = new System.IO.StreamReader(file, true))
			{
				var line = r.ReadLine();
				var keys = CaricaKeys(line);

				for (; ; )
				{
					line = r.ReadLine();
					if (string.IsNullOrEmpty(line))
						break;
					var s = GetTempiPlus(line, keys);
					myData.Add(s);
				}
			}

			return myData;
		}

		/// <summary>
		/// Maps each header name to its column index; a repeated name keeps its last index. An
		/// empty or missing header yields null instead of a map.
		/// </summary>
		Dictionary<string, int> CaricaKeys(string line)
		{
			Dictionary<string, int> keys = new Dictionary<string, int>();
			if (string.IsNullOrEmpty(line))
				return null;
			var values = line.Split(new char[] { ';' });
			int idx = 0;
			foreach (var t in values)
			{
				keys[t] = idx;
				idx++;
			}

			return keys;
		}

		DatiSITempi GetTempi(string line, Dictionary<string, int> keys)
		{
			var values = line.Split(new char[] { ';' });

			var item = new DatiSITempi();
			item.TempoLettura = GetData("Read at", values, keys, default(DateTime));
			item.Callero = GetData("SI-Card", values, keys, -1);
			// The count is cast to byte unchecked, so 300 would become 44; this value sizes both
			// punch arrays below.
			item.NumeroPunzonature = (byte) GetData("No. of punches", values, keys, 0);
			item.TempoCheck = GetTime("CH_time", values, keys);
			bool isValid;
			// MancaStart and MancaFinish become true when the column is empty or absent, or when
			// StringToTs reports the text as invalid.
			item.TempoPartenzaSportident = GetTime("ST_time", values, keys, out isValid);
			item.MancaStart = !isValid;
			item.TempoArrivoSportIdent = GetTime("FI_time", values, keys, out isValid);
			item.MancaFinish = !isValid;

			item.CodicePunto = new int[item.NumeroPunzonature];
			item.TempoSplit = new TimeSpan[item.NumeroPunzonature];

			// Punch columns are numbered from 1, as in "1.CN" and "1.Time"; a missing column
			// leaves code 0 and a zero split time.
			for (int i = 0; i < item.NumeroPunzonature; i++)
			{
				int punto = GetData(string.Format("{0}.CN", i + 1), values, keys, 0);
				TimeSpan ts = GetTime(string.Format("{0}.Time", i + 1), values, keys);
				item.CodicePunto[i] = punto;
				item.TempoSplit[i] = ts;
			}

			return item;
		}

		DatiSITempi GetTempiPlus(string line, Dictionary<string, int> keys)
		{
			var values = line.Split(new char[] { ';' });

			var item = new DatiSITempi();
			item.TempoLettura = GetData("Read on", values, keys, default(DateTime));
			item.Callero = GetData("SIID", values, keys, -1);
			item.NumeroPunzonature = (byte)GetData("No. of records", values, keys, 0);
			item.TempoCheck = GetTime("Check time", values, keys);
			bool isValid;
			item.TempoPartenzaSportident = GetTime("Start time", values, keys, out isValid);
			item.MancaStart = !isValid;
			item.TempoArrivoSportIdent = GetTime("Finish time", values, keys, out isValid);
			item.MancaFinish = !isValid;

			item.CodicePunto = new int[item.NumeroPunzonature];
			item.TempoSplit = new TimeSpan[item.NumeroPunzonature];

			for (int i = 0; i < item.NumeroPunzonature; i++)
			{
				int punto = GetData(string.Format("Record {0} CN", i + 1), values, keys, 0);
				TimeSpan ts = GetTime(string.Format("Record {0} time", i + 1), values, keys);
				item.CodicePunto[i] = punto;
				item.TempoSplit[i] = ts;
			}

			return item;
		}

		string GetData(string key, string[] texts, Dictionary<string, int> keys)
		{
			return GetData(key, texts, keys, "");
		}

		string GetData(string key, string[] texts, Dictionary<string, int> keys, string defaultValue)
		{
			int pos;
			if (!keys.TryGetValue(key, out pos))
				return defaultValue;
			// Guards against rows with fewer fields than the header.
			if (pos >= texts.Length)
				return defaultValue;
			return texts[pos];
		}

		/// <summary>
		/// Expects day/month/year, a space, then hour:minute:second. A missing part, or a value out
		/// of range for DateTime, throws inside the try and returns defaultValue.
		/// </summary>
		DateTime GetData(string key, string[] texts, Dictionary<string, int> keys, DateTime defaultValue)
		{
			string x = GetData(key, texts, keys, "");
			if (string.IsNullOrEmpty(x))
				return defaultValue;
			try
			{
				var p = x.Split(new char[] { ' ' });
				var part1 = p[0];
				var part2 = p[1];

				var t1 = part1.Split(new char[] { '/' });
				var t2 = part2.Split(new char[] { ':' });

				return new DateTime(Utils.Instance.ConvertTo(t1[2], 2000), Utils.Instance.ConvertTo(t1[1], 1), Utils.Instance.ConvertTo(t1[0], 1),
					Utils.Instance.ConvertTo(t2[0], 0), Utils.Instance.ConvertTo(t2[1], 0), Utils.Instance.ConvertTo(t2[2], 0));
			}
			catch
			{
				return defaultValue;
			}
		}

		int GetData(string key, string[] texts, Dictionary<string, int> keys, int defaultValue)
		{
			string x = GetData(key, texts, keys, "");
			if (string.IsNullOrEmpty(x))
				return defaultValue;
			return Utils.Instance.ConvertTo(x, defaultValue);
		}

		TimeSpan GetTime(string key, string[] texts, Dictionary<string, int> keys)
		{
			bool isValid;
			return GetTime(key, texts, keys, out isValid);
		}

		/// <summary>
		/// isValid is false for an empty or absent field; otherwise StringToTs sets it.
		/// </summary>
		TimeSpan GetTime(string key, string[] texts, Dictionary<string, int> keys, out bool isValid)
		{
			string x = GetData(key, texts, keys, "");
			if (string.IsNullOrEmpty(x))
			{
				isValid = false;
				return new TimeSpan();
			}
			return Engine.Utils.Instance.StringToTs(x, out isValid);
		}
	}
}
