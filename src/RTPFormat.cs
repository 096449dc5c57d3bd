using TurboVUi;


namespace GALRITIX;

/// <summary>
/// An item of the RTP format combo box: the encoding and the text shown for it.
/// </summary>
public class RTPFormat {
    public RTPEncodingType Format { get; }
    public string Description { get; }

    public RTPFormat(RTPEncodingType format, string description) {
        Format = format;
        Description = description;
    }

    public override string ToString() => Description;
}
