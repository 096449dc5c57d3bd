// Stand-in for the maker's "CustomSerializer" library (not available): CompactSerializer hands on
// to BinaryFormatter; FileSettingsSerializer writes a settings object's public fields to a text
// (XML) file and fills an existing object from one.
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.Serialization.Formatters.Binary;
using System.Xml.Linq;
using System.Xml.Serialization;

namespace CustomSerializer;

public static class CompactSerializer
{
    public static byte[] Serialize(object obj)
    {
        using var ms = new MemoryStream();
        new BinaryFormatter().Serialize(ms, obj);
        return ms.ToArray();
    }

    public static object Deserialize(byte[] data)
    {
        using var ms = new MemoryStream(data);
        return new BinaryFormatter().Deserialize(ms);
    }
}

public static class FileSettingsSerializer
{
    /// <summary>
    /// One root name for every type, so that a file written from one settings type (such as
    /// GALRITIXSetSettings) fills the fields of the same name in another.
    /// </summary>
    private static XmlSerializer Serializer(Type type)
    {
        return new XmlSerializer(type, new XmlRootAttribute("Settings"));
    }

    /// <summary>Writes the object's public fields (nested objects and arrays included) as XML text.</summary>
    public static void SaveSettings(object settings, string path)
    {
        using var writer = new StreamWriter(path);
        Serializer(settings.GetType()).Serialize(writer, settings);
    }

    /// <summary>
    /// Fills the existing object with the fields that the file holds; fields the file does not
    /// name keep their values.
    /// </summary>
    public static void LoadSettings(string path, object settings)
    {
        Type type = settings.GetType();
        string text = File.ReadAllText(path);
        object loaded;
        using (var reader = new StringReader(text))
            loaded = Serializer(type).Deserialize(reader);
        var named = XDocument.Parse(text).Root.Elements().Select(e => e.Name.LocalName).ToList();
        foreach (FieldInfo field in type.GetFields(BindingFlags.Public | BindingFlags.Instance))
        {
            if (named.Contains(field.Name))
                field.SetValue(settings, field.GetValue(loaded));
        }
    }
}
