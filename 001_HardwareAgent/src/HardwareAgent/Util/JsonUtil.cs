using System.Text;

namespace HardwareAgent.Util
{
    public static class JsonUtil
    {
        /// <summary>
        /// Writes every character above 127 as \uXXXX, so the JSON is plain ASCII: "ก" becomes "\u0e01".
        /// </summary>
        public static string EncodeNonAsciiCharacters(string value)
        {
            var sb = new StringBuilder();
            foreach (char c in value)
            {
                if (c > 127)
                {
                    sb.Append("\\u" + ((int)c).ToString("x4"));
                }
                else
                {
                    sb.Append(c);
                }
            }
            return sb.ToString();
        }
    }
}
