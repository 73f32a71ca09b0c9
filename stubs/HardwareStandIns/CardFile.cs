// The plain card file that the card-reader stand-ins share with stubs/scapi_ope: one key=value a
// line, named by the environment variable SMARTCARD_FILE. Null when there is no card file.
using System;
using System.Collections.Generic;
using System.IO;

static class CardFile
{
    public static Dictionary<string, string> Read()
    {
        var path = Environment.GetEnvironmentVariable("SMARTCARD_FILE");
        if (string.IsNullOrEmpty(path) || !File.Exists(path))
            return null;
        var values = new Dictionary<string, string>();
        foreach (var line in File.ReadAllLines(path))
        {
            var eq = line.IndexOf('=');
            if (eq > 0 && !values.ContainsKey(line.Substring(0, eq)))
                values[line.Substring(0, eq)] = line.Substring(eq + 1);
        }
        return values;
    }

    public static string Get(this Dictionary<string, string> card, string key)
    {
        return card != null && card.TryGetValue(key, out var value) ? value : "";
    }

    public static string[] Readers(Dictionary<string, string> card)
    {
        return card.Get("readers").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries);
    }

    public static bool HasCard(Dictionary<string, string> card)
    {
        return card != null && card.ContainsKey("pid");
    }
}
