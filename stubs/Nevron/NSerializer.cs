// Stand-in for Nevron Chart for .NET's control state persistency (the chart control's Serializer and
// Nevron.Serialization.PersistencyFormat): saves and loads the control's NState as binary or XML.
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;
using System.Xml.Serialization;
using Nevron.Chart.WinForm;

namespace Nevron.Serialization
{
    public enum PersistencyFormat
    {
        Binary,
        XML
    }

    public class NSerializer
    {
        private readonly NChartControl control;

        internal NSerializer(NChartControl control)
        {
            this.control = control;
        }

        /// <summary>Saves the control's state. The filter is not used by the stand-in.</summary>
        public void SaveControlStateToStream(Stream stream, PersistencyFormat format, object filter)
        {
            if (format == PersistencyFormat.XML)
                new XmlSerializer(typeof(NState)).Serialize(stream, control.State);
            else
                new BinaryFormatter().Serialize(stream, control.State);
        }

        public void LoadControlStateFromStream(Stream stream, PersistencyFormat format, object filter)
        {
            control.State = format == PersistencyFormat.XML ? ReadXml(stream) : (NState)new BinaryFormatter().Deserialize(stream);
        }

        public void SaveControlStateToFile(string fileName, PersistencyFormat format, object filter)
        {
            using (FileStream fs = File.Create(fileName))
                SaveControlStateToStream(fs, format, filter);
        }

        public void LoadControlStateFromFile(string fileName, PersistencyFormat format, object filter)
        {
            using (FileStream fs = File.OpenRead(fileName))
                LoadControlStateFromStream(fs, format, filter);
        }

        internal static NState ReadXml(Stream stream)
        {
            return (NState)new XmlSerializer(typeof(NState)).Deserialize(stream);
        }
    }
}
