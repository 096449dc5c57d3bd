namespace GALRITIX;

/// <summary>
/// An item of the RTP frame size combo box: the frame size in milliseconds (0: frame sizing off)
/// and the text shown for it.
/// </summary>
public class RTPFrameSize {
    public int FrameSizeMs { get; }
    public string Description { get; }

    public RTPFrameSize(int frameSizeMs, string description) {
        FrameSizeMs = frameSizeMs;
        Description = description;
    }

    public override string ToString() => Description;
}
