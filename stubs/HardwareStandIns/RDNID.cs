// Stand-in for RDNID, the Thai ID card reader library (a device). Readers and the card come
// from the card file (CardFile.cs); the calls answer the codes of IDCardReader's errorDict.
using System;
using System.Linq;

public class RDNID
{
    private string selected;

    public static int OpenNIDLib(string path)
    {
        return 0;
    }

    public static string[] getReaderListRD()
    {
        var card = CardFile.Read();
        return card == null ? new string[0] : CardFile.Readers(card);
    }

    public int selectReader(string reader)
    {
        selected = getReaderListRD().Contains(reader) ? reader : null;
        return selected == null ? -3 : 0;
    }

    /// <summary>0 when a card is in the selected reader, -3 with no reader, -7 with no card.</summary>
    public int isCardInsert()
    {
        if (selected == null)
            return -3;
        return CardFile.HasCard(CardFile.Read()) ? 0 : -7;
    }

    public string getNIDNumber()
    {
        return CardFile.Read().Get("pid");
    }

    /// <summary>The card's fields in IDCardReader's NID_FIELD order, joined by '#'.</summary>
    public string getNIDData()
    {
        var card = CardFile.Read();
        if (!CardFile.HasCard(card))
            return "";
        return string.Join("#", new[] { "pid", "title_th", "first_th", "middle_th", "last_th", "title_en", "first_en",
            "middle_en", "last_en", "home_no", "moo", "trok", "soi", "road", "tumbon", "amphoe", "province", "gender",
            "birth", "issue_place", "issue_date", "expiry_date" }.Select(card.Get));
    }

    public string getNIDExtraData()
    {
        return CardFile.Read().Get("extra");
    }

    /// <summary>The photo, base64 in the card file's "photo", or null.</summary>
    public byte[] getNIDPicture()
    {
        var photo = CardFile.Read().Get("photo");
        return photo == "" ? null : Convert.FromBase64String(photo);
    }

    public int disconnectCard()
    {
        return 0;
    }

    public int deselectReader()
    {
        selected = null;
        return 0;
    }
}
