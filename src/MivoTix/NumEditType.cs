using System;

namespace MivoTix
{
	/// <summary>
	/// Zur Verfügung stehende Datentypen für die Anzeige und Editierung
	/// </summary>
	public enum NumEditType
	{
		Double,
		Integer,
		/// <summary>
		/// Text turns off number parsing, range clamping and formatting in TextBox.
		/// </summary>
		Text,
		DezimalPositiv = Integer,
		Int = Integer,
		Decimal = Integer,
		IntegerInput = Integer,
		Nummeric = Integer,
		Zahl_Normal = Integer,
		Float = Double,
		String = Text,
		TimeInput = Text,
		alpha = Text,
		Zahl_Ganz = Text
	}
}
