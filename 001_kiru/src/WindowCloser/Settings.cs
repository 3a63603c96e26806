using System;
using System.IO;
using System.Runtime.CompilerServices;
using System.Xml;
using System.Xml.Serialization;
using Microsoft.VisualBasic.CompilerServices;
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
			Settings functionReturnValue;

			XmlSerializer serializer = new XmlSerializer(typeof(Settings));

			functionReturnValue = new Settings();
			FileStream binReader = null;

			try
			{
				binReader = new FileStream("list.xml", FileMode.Open);
				XmlReader xmlReader = XmlReader.Create(binReader, new XmlReaderSettings { DtdProcessing = DtdProcessing.Prohibit, XmlResolver = null });
				functionReturnValue = (Settings)serializer.Deserialize(xmlReader);
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
			finally
			{
				// Closed even when the list is unreadable, so that SettingWrite can replace it.
				if (binReader != null)
					binReader.Close();
			}

			return functionReturnValue;
        }
	}
}
