using System;
using System.IO;
using System.Xml;
using System.Xml.Serialization;
namespace WindowCloser
{
	public class Settings
	{
		public int ListVersion;
		public string[] TitleNameList;
		public string[] ProcessNameList;
		public System.Drawing.Point WindowSize;

		public Settings()
		{
			TitleNameList = new string[0];
			ProcessNameList = new string[0];
			ListVersion = 1;
			// frmList's designed outer size: its 607 x 442 client area with the frame and the menu bar.
			WindowSize = new System.Drawing.Point(615, 488);
		}

		public void SettingWrite()
		{
			XmlSerializer serializer = new XmlSerializer(typeof(Settings));

			FileStream binWriter = new FileStream("list.xml", FileMode.Create);
			serializer.Serialize(binWriter, this);
			binWriter.Close();
		}

		public Settings SettingRead()
		{
			XmlSerializer serializer = new XmlSerializer(typeof(Settings));

			Settings settings = new Settings();
			FileStream binReader = null;

			try
			{
				binReader = new FileStream("list.xml", FileMode.Open);
				XmlReader xmlReader = XmlReader.Create(binReader, new XmlReaderSettings { DtdProcessing = DtdProcessing.Prohibit, XmlResolver = null });
				settings = (Settings)serializer.Deserialize(xmlReader);
			}
			catch (Exception)
			{
				// A missing or unreadable list.xml leaves the defaults.
			}
			finally
			{
				// Closed even when the list is unreadable, so that SettingWrite can replace it.
				if (binReader != null)
					binReader.Close();
			}

			return settings;
        }
	}
}
