// STAND-IN for the ACM converter ActiveX (ACMCNVLib's Acmcnv, CLSID 716D8CA6-55FD-11D6-BC22-006008DF7AEC,
// hosted by 001's AxAcmcnv), which converts wave files through Windows' Audio Compression Manager.
// There is no COM and no ACM here: it does the work for PCM only (rate, 8/16 bits, mono/stereo);
// any other format fails with ConvertFailure.
using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using ACMCNVLib;

namespace AcmConverterStandIn {

  public class AcmConverter : _DAcmcnv, _DAcmcnvEvents_Event {

    // ACMERR_NOTPOSSIBLE, MMSYSERR_ERROR, ACMERR_CANCELED
    private const short ErrNotPossible = 512, ErrIo = 1, ErrCanceled = 514;

    public event _DAcmcnvEvents_ConvertSuccessEventHandler ConvertSuccess;
    public event _DAcmcnvEvents_ConvertFailureEventHandler ConvertFailure;

    private string sourceFile = "";

    public string DestFile { get; set; } = "";
    public int ParenthWnd { get; set; }
    public bool LowPriority { get; set; }

    // The target WAVEFORMATEX.
    public short wFormatTag { get; set; }
    public short nChannels { get; set; }
    public int nSamplesPerSec { get; set; }
    public short wBitsPerSample { get; set; }
    public short nBlockAlign { get; set; }
    public int nAvgBytesPerSec { get; set; }
    public short cbsize { get; set; }

    // The source file's format, read when SourceFile is set (zero when it cannot be read).
    public short swFormatTag { get; set; }
    public short snChannels { get; set; }
    public int snSamplesPerSec { get; set; }
    public short swBitsPerSample { get; set; }

    public string SourceFile {
      get { return sourceFile; }
      set {
        sourceFile = value ?? "";
        Wave w;
        try { w = ReadWave(sourceFile, false); } catch (Exception) { w = new Wave(); }
        swFormatTag = w.Tag; snChannels = w.Channels; snSamplesPerSec = w.Rate; swBitsPerSample = w.Bits;
      }
    }

    // Describes the target, e.g. "PCM, 11.025kHz, 16 Bit, Mono"; empty when there is none. Setting it is ignored.
    public string FormatText {
      get {
        if (wFormatTag == 0) return "";
        string text = wFormatTag == 1 ? "PCM" : wFormatTag == 85 ? "MPEG Layer-3" : "Format " + wFormatTag;
        text += string.Format(CultureInfo.InvariantCulture, ", {0:0.000}kHz", nSamplesPerSec / 1000.0);
        if (wBitsPerSample > 0) text += ", " + wBitsPerSample + " Bit";
        return text + (nChannels == 1 ? ", Mono" : nChannels == 2 ? ", Stereo" : ", " + nChannels + " Channels");
      }
      set { }
    }

    // Converts SourceFile into DestFile on a worker thread. The event is raised on the caller's
    // synchronization context (the UI thread of a form), as the ActiveX raised it on its own thread.
    public int Convert(int nUID) {
      string source = sourceFile, dest = DestFile;
      short tag = wFormatTag, channels = nChannels, bits = wBitsPerSample;
      int rate = nSamplesPerSec;
      SynchronizationContext context = SynchronizationContext.Current;
      Thread worker = new Thread(() => {
        short reason = 0;
        try {
          Wave w = ReadWave(source, true);
          if (tag != 1 || (bits != 8 && bits != 16) || channels < 1 || channels > 2 || rate <= 0 || w.Data == null
              || w.Tag != 1 || (w.Bits != 8 && w.Bits != 16) || w.Channels < 1 || w.Rate <= 0)
            reason = ErrNotPossible;
          else
            WriteWave(dest, rate, bits, channels, Resample(w, rate, bits, channels), w.Extra);
        } catch (Exception) {
          reason = ErrIo;
        }
        SendOrPostCallback raise = state => {
          if (reason == 0) ConvertSuccess?.Invoke(source, dest, nUID);
          else ConvertFailure?.Invoke(source, dest, reason, nUID);
        };
        if (context != null) context.Post(raise, null); else raise(null);
      });
      worker.IsBackground = true;
      if (LowPriority) worker.Priority = ThreadPriority.BelowNormal;
      worker.Start();
      return 0;
    }

    // A modal chooser of PCM formats, seeded from the target properties; OK writes the choice back.
    public int GetFormat() {
      using (Form form = new Form()) {
        form.Text = "Audio Format";
        form.FormBorderStyle = FormBorderStyle.FixedDialog;
        form.StartPosition = FormStartPosition.CenterParent;
        form.MinimizeBox = form.MaximizeBox = form.ShowInTaskbar = false;
        form.ClientSize = new Size(250, 140);
        ComboBox rates = Choice(form, 10, "Sample rate (Hz)", new object[] { 8000, 11025, 22050, 44100 }, nSamplesPerSec, 1);
        ComboBox depth = Choice(form, 40, "Bits", new object[] { 8, 16 }, (int)wBitsPerSample, 1);
        ComboBox chans = Choice(form, 70, "Channels", new object[] { "Mono", "Stereo" }, nChannels == 2 ? "Stereo" : "Mono", 0);
        Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(80, 105) };
        Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(165, 105) };
        form.Controls.AddRange(new Control[] { ok, cancel });
        form.AcceptButton = ok;
        form.CancelButton = cancel;
        if (form.ShowDialog() != DialogResult.OK) return ErrCanceled;
        wFormatTag = 1;
        nSamplesPerSec = (int)rates.SelectedItem;
        wBitsPerSample = (short)(int)depth.SelectedItem;
        nChannels = (short)(chans.SelectedIndex + 1);
        nBlockAlign = (short)(nChannels * wBitsPerSample / 8);
        nAvgBytesPerSec = nSamplesPerSec * nBlockAlign;
        cbsize = 0;
        return 0;
      }
    }

    private static ComboBox Choice(Form form, int y, string label, object[] items, object value, int fallback) {
      ComboBox box = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Location = new Point(120, y), Width = 120 };
      box.Items.AddRange(items);
      int index = Array.IndexOf(items, value);
      box.SelectedIndex = index >= 0 ? index : fallback;
      form.Controls.Add(new Label { Text = label, Location = new Point(10, y + 3), AutoSize = true });
      form.Controls.Add(box);
      return box;
    }

    private class Wave {
      public short Tag, Channels, Bits;
      public int Rate;
      public byte[] Data;
      public byte[] Extra = new byte[0]; // chunks other than fmt, fact and data, kept as they are
    }

    private static Wave ReadWave(string path, bool withData) {
      Wave w = new Wave();
      MemoryStream extra = new MemoryStream();
      using (BinaryReader r = new BinaryReader(File.OpenRead(path))) {
        Stream s = r.BaseStream;
        if (s.Length < 12 || Encoding.ASCII.GetString(r.ReadBytes(4)) != "RIFF") return w;
        s.Position = 12;
        while (s.Position + 8 <= s.Length) {
          long start = s.Position;
          string id = Encoding.ASCII.GetString(r.ReadBytes(4));
          int size = r.ReadInt32();
          long next = Math.Min(s.Length, s.Position + size + (size & 1));
          if (id == "fmt ") {
            w.Tag = r.ReadInt16(); w.Channels = r.ReadInt16(); w.Rate = r.ReadInt32();
            r.ReadBytes(6);
            w.Bits = r.ReadInt16();
          } else if (id == "data") {
            if (!withData) break;
            w.Data = r.ReadBytes((int)Math.Min(size, s.Length - s.Position));
          } else if (id != "fact" && withData) {
            s.Position = start;
            extra.Write(r.ReadBytes((int)(next - start)), 0, (int)(next - start));
          }
          s.Position = next;
        }
      }
      w.Extra = extra.ToArray();
      return w;
    }

    // PCM to PCM: each output frame is the mean of the source frames it spans (nearest when upsampling);
    // stereo to mono mixes the channels, mono to stereo copies the one channel.
    private static byte[] Resample(Wave w, int rate, short bits, short channels) {
      int inAlign = w.Channels * w.Bits / 8, outAlign = channels * bits / 8;
      long inFrames = w.Data.Length / inAlign, outFrames = inFrames * rate / w.Rate;
      byte[] output = new byte[outFrames * outAlign];
      for (long f = 0; f < outFrames; f++) {
        long i0 = f * w.Rate / rate, i1 = Math.Max(i0 + 1, Math.Min(inFrames, (f + 1) * w.Rate / rate));
        for (int c = 0; c < channels; c++) {
          int from = w.Channels == channels ? c : 0, count = w.Channels > channels ? w.Channels : 1;
          long sum = 0;
          for (long i = i0; i < i1; i++)
            for (int k = from; k < from + count; k++) {
              long p = i * inAlign + k * w.Bits / 8;
              sum += w.Bits == 8 ? (w.Data[p] - 128) << 8 : BitConverter.ToInt16(w.Data, (int)p);
            }
          int v = (int)(sum / ((i1 - i0) * count));
          long o = f * outAlign + c * bits / 8;
          if (bits == 8) {
            output[o] = (byte)((v >> 8) + 128);
          } else {
            output[o] = (byte)v;
            output[o + 1] = (byte)(v >> 8);
          }
        }
      }
      return output;
    }

    private static void WriteWave(string path, int rate, short bits, short channels, byte[] data, byte[] extra) {
      short align = (short)(channels * bits / 8);
      int pad = data.Length & 1;
      using (BinaryWriter wr = new BinaryWriter(File.Create(path))) {
        wr.Write(Encoding.ASCII.GetBytes("RIFF"));
        wr.Write(36 + data.Length + pad + extra.Length);
        wr.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
        wr.Write(16); wr.Write((short)1); wr.Write(channels); wr.Write(rate); wr.Write(rate * align); wr.Write(align); wr.Write(bits);
        wr.Write(Encoding.ASCII.GetBytes("data"));
        wr.Write(data.Length);
        wr.Write(data);
        if (pad == 1) wr.Write((byte)0);
        wr.Write(extra);
      }
    }
  }
}
