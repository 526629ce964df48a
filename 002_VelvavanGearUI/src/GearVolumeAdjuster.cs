/*
 * Draws BarCount bars side by side, each taller than the one before, fills those up to Position,
 * and lets the user set that level with the mouse. A press with any button other than the right
 * maps X to a bar count, saves the old Position and marks a drag. Moves with the left button held
 * update the count and repaint. On release the count is offered to OnUserVolumeChange, which can
 * refuse it and restore the saved value. A right press only reports the count through
 * OnUserVolumeRightClick, and _barBeforeDrag (-1 when nothing is pending) and FromMouseDown carry
 * the state from press to release.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Velvavan.Gear.UI
{

    public class GearVolumeAdjuster : Control
    {

        /// <summary>
        /// Receives the proposed bar count on release; returning false puts Position back to its
        /// value before the press.
        /// </summary>
        public delegate bool UserVolumeChangeHandler(int bar);

        /// <summary>
        /// Reports the bar count under a right press without changing Position.
        /// </summary>
        public delegate void UserVolumeRightClickHandler(int bar);

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Position saved at mouse down so a refused change can be undone; -1 means nothing is
        /// pending.
        /// </summary>
        private int _barBeforeDrag = -1;
        private int _barCount = 10;

        [Category("Appearance"), Description("The total number of bars to display.")]
        public int BarCount
        {
            get { return _barCount; }
            set
            {
                _barCount = value;
                Invalidate();
                Update();
            }
        }

        /// <summary>
        /// Number of bars filled, counted from the left; 0 fills none and any value of BarCount or
        /// more fills all, since OnPaint compares i + 1 against it.
        /// </summary>
        private int _position = 5;

        [Category("Appearance"), Description("The position (max bar highlighted.)")]
        public int Position
        {
            get { return _position; }
            set
            {
                _position = value;
                Invalidate();
                Update();
            }
        }

        /// <summary>
        /// Gap in pixels between adjacent bars; there are BarCount - 1 gaps.
        /// </summary>
        private int _pixelPadding = 10;

        [Category("Appearance"), Description("The pixel padding between bars")]
        public int PixelPadding
        {
            get
            {
                return _pixelPadding;
            }
            set
            {
                _pixelPadding = value;
                Invalidate();
                Update();
            }
        }

        private Color _startColor = Color.Blue;

        [Category("Appearance"), Description("The color of the progress bar, or the first gradient color if UseGradient is true.")]
        public Color StartColor
        {
            get
            {
                return _startColor;
            }
            set
            {
                _startColor = value;
                Invalidate();
                Update();
            }
        }

        private Color _endColor = Color.Black;

        [Category("Appearance"), Description("The second gradient color if UseGradient is true.")]
        public Color EndColor
        {
            get
            {
                return _endColor;
            }
            set
            {
                _endColor = value;
                Invalidate();
                Update();
            }
        }
                
        private Color _barBorderColor = Color.Black;

        [Category("Appearance"), Description("The color of the border around the filled progress rectangle.")]
        public Color BarBorderColor
        {
            get
            {
                return _barBorderColor;
            }
            set
            {
                _barBorderColor = value;
                Invalidate();
                Update();
            }
        }

        private bool _drawBarBorder = true;

        [Category("Appearance"), Description("Sets whether or not the outer border should be drawn.")]
        public bool DrawBarBorder
        {
            get
            {
                return _drawBarBorder;
            }
            set
            {
                _drawBarBorder = value;
                Invalidate();
                Update();
            }
        }

        private bool _useGradient = true;

        [Category("Appearance"), Description("Sets whether a gradient or solid color should be used for the fill.")]
        public bool UseGradient
        {
            get
            {
                return _useGradient;
            }
            set
            {
                _useGradient = value;
                Invalidate();
                Update();
            }
        }

        [Category("Action"), Description("Event fired when the user changes the volume of this control")]
        public event UserVolumeChangeHandler OnUserVolumeChange;

        [Category("Action"), Description("Event fired when the user right-clicks a position on this control")]
        public event UserVolumeRightClickHandler OnUserVolumeRightClick;

        /// <summary>
        /// Set by a non-right mouse down; MouseMove only tracks the pointer and MouseUp only asks
        /// the handler while it is true.
        /// </summary>
        private bool FromMouseDown = false;

        public GearVolumeAdjuster()
        {
            InitializeComponent();
            // User painting inside WM_PAINT with double buffering keeps the repaint from each drag
            // step from flickering; UpdateStyles applies the flags.
            this.SetStyle(ControlStyles.UserPaint |
                          ControlStyles.AllPaintingInWmPaint |
                          ControlStyles.DoubleBuffer, true);
            this.UpdateStyles();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            double totalPaddingPixels = _pixelPadding * (_barCount - 1);
            // Bars share what the gaps leave: Width 302, 10 bars and padding 10 give 90 pixels of
            // gaps and (302 - 90) / 10 = 21.2 pixels per bar.
            double barPixelWidth = (Width - totalPaddingPixels) / _barCount;
            Brush onBrush;

            if (!_useGradient)
            {                
                onBrush = new SolidBrush(_startColor);
            }
            else
            {
                // One gradient spans the whole control from left to right, so each bar shows the
                // slice of color at its own X rather than a full gradient of its own.
                onBrush = new LinearGradientBrush(new Rectangle(0, 0, Width, Height), _startColor, _endColor, LinearGradientMode.Horizontal);
            }

            base.OnPaint(e);
            
            Pen borderPen = new Pen(_barBorderColor);
            for (int i = 0; i < _barCount; i++)
            {
                // Bar i is (i + 1) / BarCount of the height: with Height 149 and 10 bars, bar 0 is
                // 15 pixels tall (14.9 rounded) and bar 9 is 149.
                int barHeight = Convert.ToInt32((i + 1) * (Convert.ToDouble(Height) / Convert.ToDouble(_barCount)));               
                // Bars after the first start one pixel left of their rounded offset, and the
                // height is one short so the outline's extra row lands on the bottom edge; in the
                // example bar 1 starts at 31 - 1 = 30 and is 21 wide.
                Rectangle drawRect = new Rectangle((i == 0) ? 0 : Convert.ToInt32((i * barPixelWidth) + (i * _pixelPadding)) - 1, Height - barHeight, Convert.ToInt32(barPixelWidth), barHeight - 1);
                
                if (i + 1 <= _position)
                {
                    e.Graphics.FillRectangle(onBrush, drawRect);
                }

                // Every bar gets an outline, while only bars within Position get the brush.
                e.Graphics.DrawRectangle(borderPen, drawRect);
            }
            borderPen.Dispose();
            onBrush.Dispose();
        }

        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // GearVolumeAdjuster
            // 
            this.Name = "GearVolumeAdjuster";
            this.Size = new System.Drawing.Size(302, 149);
            this.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GearVolumeAdjuster_MouseMove);
            this.MouseDown += new System.Windows.Forms.MouseEventHandler(this.GearVolumeAdjuster_MouseDown);
            this.Resize += new System.EventHandler(this.GearVolumeAdjuster_Resize);
            this.MouseUp += new System.Windows.Forms.MouseEventHandler(this.GearVolumeAdjuster_MouseUp);
            this.ResumeLayout(false);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void GearVolumeAdjuster_Resize(object sender, EventArgs e)
        {
            // Bar sizes depend on Width and Height, so the whole control is repainted on every
            // resize.
            this.Invalidate();
            this.Update();
        }

        private void GearVolumeAdjuster_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (FromMouseDown && e.Button == System.Windows.Forms.MouseButtons.Left)
            {
                double percentage = Convert.ToDouble(e.X) / Convert.ToDouble(Width);
                // Maps X as a share of Width, not of the drawn bar rectangles, rounded to the
                // nearest count: X 120 on Width 302 gives 10 * 0.397 = 3.97, so 4.
                int newSetting = Convert.ToInt32(_barCount * percentage);

                // Clamped because the pointer can be dragged past either edge.
                if (newSetting > _barCount)
                    newSetting = _barCount;
                else if(newSetting < 0)
                    newSetting = 0;

                // Only the field changes here; OnUserVolumeChange is not asked until the button is
                // released.
                _position = newSetting;

                Invalidate();
                Update();
            }
        }

        private void GearVolumeAdjuster_MouseDown(object sender, MouseEventArgs e)
        {
            // Same mapping and clamping as MouseMove.
            double percentage = Convert.ToDouble(e.X) / Convert.ToDouble(Width);
            int newSetting = Convert.ToInt32(_barCount * percentage);

            if (newSetting > _barCount)
                newSetting = _barCount;
            else if (newSetting < 0)
                newSetting = 0;

            // Right presses end here, so they neither save a previous value nor start a drag.
            if (e.Button == MouseButtons.Right)
            {
                if (OnUserVolumeRightClick != null)
                    OnUserVolumeRightClick(newSetting);
                return;
            }

            // Saved before the overwrite so MouseUp can restore it.
            _barBeforeDrag = _position;

            // Set without repainting; the new level appears on the next move or on release.
            _position = newSetting;

            FromMouseDown = true;
        }

        private void GearVolumeAdjuster_MouseUp(object sender, MouseEventArgs e)
        {
            if (FromMouseDown && _barBeforeDrag != -1)
            {
                // Without a subscriber the dragged value is kept; a handler returning false
                // restores the value saved at mouse down.
                if (OnUserVolumeChange != null && !OnUserVolumeChange(_position))
                {
                    _position = _barBeforeDrag;
                }

                // Cleared so a later release without a new press does nothing.
                _barBeforeDrag = -1;

                Invalidate();
                Update();

                FromMouseDown = false;
            }
        }
    }
}
