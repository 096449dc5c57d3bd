// Stand-in for the maker's "Shared" library (not available): the CRC-32 and the enum/description
// helpers that the settings tool calls.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;

namespace Shared;

public static class Crc32
{
    private static readonly uint[] table = Enumerable.Range(0, 256).Select(n =>
    {
        uint c = (uint)n;
        for (int k = 0; k < 8; k++)
            c = (c & 1) != 0 ? 0xEDB88320u ^ (c >> 1) : c >> 1;
        return c;
    }).ToArray();

    /// <summary>The standard CRC-32 (IEEE 802.3, reflected, as in zip).</summary>
    public static uint ComputeChecksum(byte[] bytes)
    {
        uint crc = 0xFFFFFFFFu;
        foreach (byte b in bytes)
            crc = table[(crc ^ b) & 0xFF] ^ (crc >> 8);
        return ~crc;
    }
}

public static class EnumHelper
{
    /// <summary>The description of each member of an enum type, in declaration order.</summary>
    public static List<string> ToStringList(Type enumType)
    {
        return Enum.GetValues(enumType).Cast<Enum>().Select(EnumToDescription).Distinct().ToList();
    }

    /// <summary>The member's [Description] text, or its name when it has none.</summary>
    public static string EnumToDescription(Enum value)
    {
        var field = value.GetType().GetField(value.ToString());
        var attr = field == null ? null : (DescriptionAttribute)Attribute.GetCustomAttribute(field, typeof(DescriptionAttribute));
        return attr != null ? attr.Description : value.ToString();
    }

    /// <summary>The member whose description (or name) is the text; the enum's default when none is
    /// (as for the text of an empty combo box).</summary>
    public static T DescriptionToEnum<T>(string description) where T : struct
    {
        foreach (Enum value in Enum.GetValues(typeof(T)))
        {
            if (EnumToDescription(value) == description || value.ToString() == description)
                return (T)(object)value;
        }
        return default(T);
    }
}
