Option Explicit On 

''' <summary>Class to hold wave file numbers</summary>
Public Class WaveFormat
    Implements ICloneable
    ''' <summary>Holds wave file value</summary>
    ''' <value>wFormatTag</value>
    ''' <remarks>applicable wave file values are 1 for uncompressed and 85 for compressed</remarks>
    Public wFormatTag As Short
    ''' <summary>Holds mono or stereo value</summary>
    ''' <value>nChannels</value>
    ''' <remarks>Applicable wave file values are 1 for mono and 2 for stereo</remarks>
    Public nChannels As Short
    ''' <value>nSamplesPerSec></value>
    Public nSamplesPerSec As Integer
    ''' <value>nAvgBytesPerSec></value>
    Public nAvgBytesPerSec As Integer
    ''' <value>nBlockAlign></value>
    Public nBlockAlign As Short
    ''' <value>wBitsPerSample></value>
    Public wBitsPerSample As Short
    ''' <value>cbSize></value>
    Public cbSize As Short

    ''' <summary>Instantiates the waveformat structure </summary>
    ''' <remarks>use default value</remarks>
    Public Sub New()
        ' Defaults describe 11025 Hz mono 16-bit PCM. Each sample frame is two bytes, so 11025 * 2
        ' = 22050 bytes per second.
        wFormatTag = 1
        nChannels = 1
        nSamplesPerSec = 11025
        nAvgBytesPerSec = 22050
        nBlockAlign = 2
        wBitsPerSample = 16
        cbSize = 0
    End Sub
    ''' <summary>Instantiates the waveformat structure </summary>
    ''' <param name="SampleRate">Integer that sets the sample rate</param>
    ''' <param name="BitsPerSample">Integer that sets the number of bits per sample</param>
    ''' <remarks>Sets the number of samples per second and number of bits per sample from the passed values</remarks>
    Public Sub New(ByVal SampleRate As Integer, ByVal BitsPerSample As Short)
        wFormatTag = 1
        nChannels = 1
        nSamplesPerSec = 11025
        nAvgBytesPerSec = 22050
        nBlockAlign = 2
        wBitsPerSample = 16
        cbSize = 0
        ' The passed values overwrite the defaults above. nChannels stays 1, so the derived values
        ' always assume mono.
        nSamplesPerSec = SampleRate
        wBitsPerSample = BitsPerSample
        ' The / operator divides as floating point and the result is converted to Short. For
        ' example, 16 bits gives 2, and at 16000 Hz nAvgBytesPerSec becomes 32000.
        nBlockAlign = (wBitsPerSample / 8) * nChannels
        nAvgBytesPerSec = nSamplesPerSec * nBlockAlign
    End Sub

    ''' <summary>Compares the current WaveFormat object to a passed object</summary>
    ''' <param name="obj">An Object to be compared. In practice obj should be a WaveFormat.</param>
    ''' <returns>False if the objects don't match else returns True</returns>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Nothing or any non-WaveFormat compares unequal. Otherwise all seven fields must match.
        If Not (TypeOf obj Is WaveFormat) Then Return False
        Dim other As WaveFormat = DirectCast(obj, WaveFormat)
        Return (wFormatTag = other.wFormatTag) And _
                (nChannels = other.nChannels) And _
                (nSamplesPerSec = other.nSamplesPerSec) And _
                (nAvgBytesPerSec = other.nAvgBytesPerSec) And _
                (nBlockAlign = other.nBlockAlign) And _
                (wBitsPerSample = other.wBitsPerSample) And _
                (cbSize = other.cbSize)
    End Function

    ''' <summary>Copy the current values from the current WaveFormat object</summary>
    ''' <returns>Returns the current values in a new WaveFormat object</returns>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Every field is a value type, so the shallow copy shares nothing with the original.
        Return Me.MemberwiseClone
    End Function
End Class
