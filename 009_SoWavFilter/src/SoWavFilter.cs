/*
 * Filters audio from a wrapped sample provider and passes the result on: each Read pulls samples,
 * runs them through an optional high-pass and low-pass biquad filter in a chosen order, then
 * scales them by FinalGain and clamps them to [-1, 1]. Changing a cutoff or bandwidth property
 * raises a private event, and the constructor wires each event to a handler that recomputes that
 * filter's coefficients.
 */
using System;
using System.Windows.Forms;
using NAudio.Dsp;
using NAudio.Wave;

namespace SoWavFilter
{
    public class SoWavFilter : ISampleProvider
    {
        /// <summary>
        /// Raised only by the property setters; the constructor attaches LPFChanged and HPFChanged
        /// here.
        /// </summary>
        private event EventHandler LPFChange;
        private event EventHandler HPFChange;

        private readonly ISampleProvider sourceProvider;
        private int _CutOffFreqAbove = 0;
        private int _CutOffFreqBelow = 0;
        private float _LPFBandWidth = 0;
        private float _HPFBandWidth = 0;
        BiQuadFilter lpf;
        BiQuadFilter hpf;
        /// <summary>
        /// Applied to every sample after filtering; at its starting value of 0, every output sample
        /// is 0 until it is set.
        /// </summary>
        public float FinalGain = 0;

        public bool OrderHPFFirst = true;
        public bool EnableLPF = true;
        public bool EnableHPF = true;

        /// <summary>
        /// A new value rebuilds the low-pass coefficients, while assigning the current value does
        /// nothing.
        /// </summary>
        public int CutOffFreqAbove
        {
            get { return (_CutOffFreqAbove); }
            set
            {
                if(_CutOffFreqAbove != value)
                {
                    _CutOffFreqAbove = value;
                    LPFChange(this, new EventArgs());
                }
            }
        }

        public int CutOffFreqBelow
        {
            get { return (_CutOffFreqBelow); }
            set
            {
                if (_CutOffFreqBelow != value)
                {
                    _CutOffFreqBelow = value;
                    HPFChange(this, new EventArgs());
                }
            }
        }

        /// <summary>
        /// Unlike the cutoff setters, this always rebuilds the coefficients, even for an unchanged
        /// value; a bandwidth of 0 makes Read skip this filter.
        /// </summary>
        public float LPFBandWidth
        {
            get { return (_LPFBandWidth); }
            set
            {
                _LPFBandWidth = value;
                LPFChange(this, new EventArgs());
            }
        }
        public float HPFBandWidth
        {
            get { return (_HPFBandWidth); }
            set
            {
                _HPFBandWidth = value;
                HPFChange(this, new EventArgs());
            }
        }

        private void HPFChanged(Object sender, EventArgs e)
        {
            // Reads both the cutoff and the bandwidth properties, so the coefficients always
            // reflect the latest values of the pair.
            hpf.SetHighPassFilter(sourceProvider.WaveFormat.SampleRate, CutOffFreqBelow, HPFBandWidth);
        }

        private void LPFChanged(Object sender, EventArgs e)
        {
            lpf.SetLowPassFilter(sourceProvider.WaveFormat.SampleRate, CutOffFreqAbove, LPFBandWidth);
        }

        frmTweakFilters frmFilterWindow = null;
        /// <summary>
        /// Creates the tweak window on first call and returns that same instance afterwards.
        /// </summary>
        public Form InitFilterTweakWindow()
        {
            if (frmFilterWindow == null)
            {
                frmFilterWindow = new frmTweakFilters(this);
            }
            return (frmFilterWindow);
        }

        public SoWavFilter(ISampleProvider sourceProvider)
        {
            // Uses the parameter because the field is not yet assigned; cutoffs and bandwidths are
            // still 0 here.
            lpf = BiQuadFilter.LowPassFilter(sourceProvider.WaveFormat.SampleRate, CutOffFreqAbove, LPFBandWidth);
            hpf = BiQuadFilter.HighPassFilter(sourceProvider.WaveFormat.SampleRate, CutOffFreqBelow, HPFBandWidth);
            LPFChange += LPFChanged;
            HPFChange += HPFChanged;
            this.sourceProvider = sourceProvider;
            
        }

        public WaveFormat WaveFormat
        {
            get
            {
                return sourceProvider.WaveFormat;
            }
        }

        public int Read(float[] buffer, int offset, int count)
        {
            var samplesRead = sourceProvider.Read(buffer, offset, count);

            // An empty read ends the stream, so the filters are not run.
            if (samplesRead == 0) return 0;

            // HPF runs here when OrderHPFFirst is true, otherwise after the LPF below.
            if (EnableHPF && OrderHPFFirst && HPFBandWidth != 0)
                for (int i = 0; i < samplesRead; i++)
                    buffer[offset + i] = hpf.Transform(buffer[offset + i]);
            if (EnableLPF && LPFBandWidth != 0)
                for (int i = 0; i < samplesRead; i++)
                    buffer[offset + i] = lpf.Transform(buffer[offset + i]);
            if (EnableHPF && !OrderHPFFirst && HPFBandWidth != 0)
                for (int i = 0; i < samplesRead; i++)
                    buffer[offset + i] = hpf.Transform(buffer[offset + i]);
            for (int i = 0; i < samplesRead; i++)
            {
                // Example: 0.8 with FinalGain 2 gives 1.6, clamped to 1.
                buffer[offset + i] = Math.Max(-1f, Math.Min(1f, (buffer[offset + i] * FinalGain)));
            }

            return samplesRead;
        }

        public PictureBox pbWaveForm = null;
    }
}
