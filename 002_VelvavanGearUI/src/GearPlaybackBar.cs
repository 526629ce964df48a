/*
 * Draws a horizontal playback bar whose filled part covers Position percent of the control's
 * width, and lets the user move it with the mouse. A left click or a left-button drag turns the
 * pointer's X into a percent and offers it to OnUserPositionChange. The percent is stored only if
 * that handler is absent or returns true, while a right click just reports the percent. Every
 * appearance setter and every accepted move repaints at once through Invalidate followed by
 * Update, and OnPaint reads only the private fields.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Velvavan.Gear.UI
{

    public class GearPlaybackBar : UserControl
    {

        /// <summary>
        /// Returning false vetoes the new position, so the bar keeps its old one; with several
        /// subscribers, C# uses the return value of the last one invoked.
        /// </summary>
        public delegate bool UserPositionChangedHandler(double percent);

        /// <summary>
        /// Receives the right-clicked percent only; the bar's position is left unchanged.
        /// </summary>
        public delegate void PositionRightClick(double percent);

        private System.ComponentModel.IContainer components = null;

        [Category("Action"), Description("Event fired when the control is clicked to a new position.")]
        public event UserPositionChangedHandler OnUserPositionChange;

        [Category("Action"), Description("Event fired when the control is right-clicked at some position.")]
        public event PositionRightClick OnPositionRightClick;

        /// <summary>
        /// Fill color when UseGradient is false; top color of the vertical gradient when it is
        /// true.
        /// </summary>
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
                // Invalidate marks the control dirty and Update paints it right away, so the new
                // value shows before the setter returns; the other setters follow the same
                // pattern.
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

        private Color _innerBorderColor = Color.Black;

        [Category("Appearance"), Description("The color of the border around the filled progress rectangle.")]
        public Color InnerBorderColor
        {
            get
            {
                return _innerBorderColor;
            }
            set
            {
                _innerBorderColor = value;
                Invalidate();
                Update();
            }
        }

        private Color _outerBorderColor = Color.Black;

        [Category("Appearance"), Description("The color of the border around the entire progress control.")]
        public Color OuterBorderColor
        {
            get
            {
                return _outerBorderColor;
            }
            set
            {
                _outerBorderColor = value;
                Invalidate();
                Update();
            }
        }

        private bool _drawInnerBorder = true;

        [Category("Appearance"), Description("Sets whether or not the inner border should be drawn.")]
        public bool DrawInnerBorder
        {
            get
            {
                return _drawInnerBorder;
            }
            set
            {
                _drawInnerBorder = value;
                Invalidate();
                Update();
            }
        }

        private bool _drawOuterBorder = true;

        [Category("Appearance"), Description("Sets whether or not the outer border should be drawn.")]
        public bool DrawOuterBorder
        {
            get
            {
                return _drawOuterBorder;
            }
            set
            {
                _drawOuterBorder = value;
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
        /// <summary>
        /// Percent from 0 to 100 as set by the mouse handlers; the setter stores any value as
        /// given, and OnPaint scales it against Width - 1.
        /// </summary>
        private double _position = 0;

        [Category("Appearance"), Description("The percentage position that the control is currently set to.")]
        public double Position
        {
            get
            {
                return _position;
            }
            set
            {
                _position = value;
                this.Invalidate();
                this.Update();
            }
        }

        public GearPlaybackBar()
        {
            InitializeComponent();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            // Width and height are one pixel short because DrawRectangle outlines width + 1 by
            // height + 1 pixels, so the outer border would otherwise fall off the right and bottom
            // edges.
            Rectangle drawRectOuter = new Rectangle(0, 0, this.Width - 1, this.Height - 1);
            // Fill width is the percent of that same span, rounded by Convert.ToInt32: with Width
            // 453 and Position 25, 452 * 0.25 gives 113 pixels.
            Rectangle drawRectInner = new Rectangle(0, 0, Convert.ToInt32((this.Width - 1) * (_position / 100)), this.Height - 1);
            // Raises Paint for any subscribers before the bar is drawn, so the fill and borders
            // appear on top of their drawing.
            base.OnPaint(e);

            // The gradient is laid out over the whole outer rectangle, not over the fill, so a
            // given row keeps the same color however far the fill reaches.
            if (_useGradient)
                using (LinearGradientBrush _backgroundBrush = new LinearGradientBrush(drawRectOuter, _startColor, _endColor, 90))
                {
                    e.Graphics.FillRectangle(_backgroundBrush, drawRectInner);
                }
            else
                using (SolidBrush _backgroundBrush = new SolidBrush(_startColor))
                {
                    e.Graphics.FillRectangle(_backgroundBrush, drawRectInner);
                }

            if (_drawInnerBorder)
                using (Pen _borderPen = new Pen(_innerBorderColor))
                {
                    e.Graphics.DrawRectangle(_borderPen, drawRectInner);
                }

            // Drawn last so the outer outline lies over the edges of the fill and the inner
            // border.
            if (_drawOuterBorder)
                using (Pen _borderPen = new Pen(_outerBorderColor))
                {
                    e.Graphics.DrawRectangle(_borderPen, drawRectOuter);
                }
        }

        private void GearPlaybackBar_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Maps X onto 0..100 across Width - 1, matching OnPaint: with Width 453, a click at X
            // 226 gives 226 / 452 * 100 = 50.
            double nPercent = Convert.ToDouble(e.X) / Convert.ToDouble(this.Width - 1) * 100;
            if (e.Button == System.Windows.Forms.MouseButtons.Left)
            {
                // The new percent is stored only when there is no subscriber or the handler
                // returns true.
                if (OnUserPositionChange != null && !OnUserPositionChange(nPercent))
                    return;
                _position = nPercent;
                this.Invalidate();
                this.Update();
            }            
            else if (e.Button == System.Windows.Forms.MouseButtons.Right)
            {
                if (OnPositionRightClick != null)
                    OnPositionRightClick(nPercent);
            }
        }

        private void GearPlaybackBar_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (e.Button == System.Windows.Forms.MouseButtons.Left)
            {
                double nPercent = Convert.ToDouble(e.X) / Convert.ToDouble(this.Width - 1) * 100;
                // While the button is held the pointer can leave the control, so the percent is
                // clamped to 0..100 before it is offered to the handler.
                if (nPercent > 100)
                    nPercent = 100;
                else if (nPercent < 0)
                    nPercent = 0;
                // Same veto rule as a click; a refused value leaves the bar where it was.
                if (OnUserPositionChange != null && !OnUserPositionChange(nPercent))
                    return;
                _position = nPercent;
                this.Invalidate();
                this.Update();
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Releases the designer container when one exists; base disposal runs either way.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Turns on double buffering so the frequent Invalidate and Update repaints during a drag
        /// don't flicker, and hooks the two mouse handlers; the default size is 452 by 13.
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // GearPlaybackBar
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.DoubleBuffered = true;
            this.Name = "GearPlaybackBar";
            this.Size = new System.Drawing.Size(452, 13);
            this.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GearPlaybackBar_MouseMove);
            this.MouseClick += new System.Windows.Forms.MouseEventHandler(this.GearPlaybackBar_MouseClick);
            this.ResumeLayout(false);
        }
    }
}
