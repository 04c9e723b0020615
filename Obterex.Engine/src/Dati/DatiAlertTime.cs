/*
 * Stores alert durations with their codes, reads and writes them under an "alert" XML element, and
 * chooses a race's alert time by its AlertTimeMode. AutoTempi is neither read from nor written to
 * XML here.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati;

public class DatiAlertTime : DatiSalvaBase
{
	public static int START_ID = -10;

	public static int FINISH_ID = -20;

	public static TimeSpan DEFAULT_TIME = new TimeSpan(1, 0, 0);

	public List<int> Codici { get; private set; }

	public List<TimeSpan> Tempi { get; private set; }

	public List<TimeSpan> AutoTempi { get; private set; }

	public DatiAlertTime()
	{
		Tempi = new List<TimeSpan>();
		Codici = new List<int>();
		AutoTempi = new List<TimeSpan>();
	}

	internal DatiAlertTime(XmlNode node)
		: this()
	{
		FromXml(node);
	}

	public override void FromXml(XmlNode data)
	{
		// With no "alert" child node, the lists keep their current values, which are empty when
		// this runs from the XML constructor.
		XmlNode xmlNode = data.SelectSingleNode("alert");
		if (xmlNode != null)
		{
			base.FromXml(xmlNode);
			Tempi = GetListTime("times", xmlNode);
			Codici = GetListInt("codes", xmlNode);
		}
	}

	public override void ToXml(XmlWriter writer)
	{
		writer.WriteStartElement("alert");
		base.ToXml(writer);
		TimeSpan[] tempi = Tempi.ToArray();
		WriterArray(writer, "times", tempi, tempi.Length);
		int[] codici = Codici.ToArray();
		WriterArray(writer, "codes", codici, codici.Length);
		writer.WriteEndElement();
	}

	/// <summary>
	/// Automatic scales the measured time by AlertTimePercent, Manual returns the stored time and
	/// Fixed returns the race's value. An id at or past the end of the list, or any other mode,
	/// returns DEFAULT_TIME.
	/// </summary>
	public TimeSpan GetTempo(DatiGara gara, int id)
	{
		if (gara.AlertTimeMode == AlertTimeMode.Automatic)
		{
			if (id < AutoTempi.Count)
			{
				double secondi = AutoTempi[id].TotalSeconds;
				// A zero or negative measured time gives 30 minutes, not DEFAULT_TIME.
				if (secondi <= 0.0)
				{
					return new TimeSpan(0, 30, 0);
				}
				// Example: 1200 s with AlertTimePercent 20 gives 1200 * 1.2 = 1440 s. A percent of
				// -100 or below makes the result zero or negative, and the check below catches
				// that.
				double fattore = (100 + gara.AlertTimePercent) / 100.0;
				secondi *= fattore;
				if (secondi <= 0.0)
				{
					return DEFAULT_TIME;
				}
				return TimeSpan.FromSeconds(secondi);
			}
		}
		else if (gara.AlertTimeMode == AlertTimeMode.Manual)
		{
			if (id < Tempi.Count)
			{
				TimeSpan timeSpan = Tempi[id];
				if (timeSpan.TotalSeconds <= 0.0)
				{
					return DEFAULT_TIME;
				}
				return timeSpan;
			}
		}
		else if (gara.AlertTimeMode == AlertTimeMode.Fixed)
		{
			return gara.AlertTimeFixed;
		}
		return DEFAULT_TIME;
	}
}
