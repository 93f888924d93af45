using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;

namespace Tordezo.Common.Components
{
    #region Pane

    /// <summary>
    /// Custom Windows Forms Panel Control
    /// </summary>
    public class Pane : Panel
    {
        #region System Color Constants

        /// <summary>
        /// These are the GetSysColor indices for the two title-bar gradient colours. They are used
        /// whenever UseCustomColors is false.
        /// </summary>
        private const int COLOR_GRADIENTACTIVECAPTION = 27;
        private const int COLOR_GRADIENTINACTIVECAPTION = 28;

        #endregion

        #region Variables

        private bool _useCustomColors;
        private bool _useCustomBorder;
        private bool _useBorderStyle;

        private System.ComponentModel.IContainer components;

        private Color _colorGradientActiveCaption = Color.Empty;
        private Color _colorGradientInactiveCaption = Color.Empty;

        private Border3DStyle _borderStyle = Border3DStyle.RaisedOuter;
        private Border3DSide _borderSide = Border3DSide.Bottom;

        private bool _useFrameBorder = true;

        private Color _fromColor = Color.Blue;
        private Color _toColor = Color.White;
        private float _angle = 90.0f;
        private Image _image = null;

        #endregion

        #region Methods

        #region Win32 Pinvoke methods

        // User32's GetSysColor is not on Mono: the same two title-bar colours come from SystemColors.
        private static int GetSysColor(int nIndex)
        {
            return ColorTranslator.ToWin32(nIndex == COLOR_GRADIENTACTIVECAPTION ? SystemColors.GradientActiveCaption : SystemColors.GradientInactiveCaption);
        }

        #endregion

        #region Constructors

        /// <summary>
        /// Constructs a Pane object.
        /// </summary>
        /// <param name="Container">The Container instance on which to add this Pane.</param>
        public Pane(IContainer Container) : this()
        {
            // Adding the pane to the container ties its disposal to the container's disposal.
            Container.Add(this);
        }

        /// <summary>
        /// Constructs a Pane object.
        /// </summary>
        public Pane()
        {
            InitializeComponent();

            // Explicitly turn on double buffering (even though the Control class implements this as a protected property)
            DoubleBuffered = true;

            int win32ColorValue = 0;

            // Retrieve the value of the relevant UI Title bar system colors
            win32ColorValue = GetSysColor(COLOR_GRADIENTACTIVECAPTION);
            // The system colours are read only here, once per instance. Their values are used in
            // DrawCustomBorder and DrawBackground until the control is recreated.
            _colorGradientActiveCaption = FromWin32Value(win32ColorValue);

            win32ColorValue = GetSysColor(COLOR_GRADIENTINACTIVECAPTION);
            _colorGradientInactiveCaption = FromWin32Value(win32ColorValue);
        }

        /// <summary>
        /// Releases the resources used by the System.Windows.Forms.Control.
        /// </summary>
        /// <param Name="disposing">true to release both managed and unmanaged resources; false to release only unmanaged resources.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The components field can be null, so it is checked before it is disposed.
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Initialize Components

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.ControlAdded += new System.Windows.Forms.ControlEventHandler(this.Pane_ControlAdded);
            this.ControlRemoved += new System.Windows.Forms.ControlEventHandler(this.Pane_ControlRemoved);
            this.PaddingChanged += new System.EventHandler(this.Pane_PaddingChanged);
        }

        #endregion

        #region Properties

        /// <summary>
        /// Gets or sets the border style of the panel.
        /// </summary>
        [Category("Appearance")]
        public Border3DStyle BorderStyle
        {
            get { return _borderStyle; }
            set
            {
                _borderStyle = value;
                // Refresh repaints immediately, and every appearance property does the same.
                // Setting several properties in a row therefore repaints once per setter.
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether the System.Windows.Forms.Pane
        /// should use a border style.
        /// </summary>
        [Category("Appearance")]
        public bool UseBorderStyle
        {
            get { return _useBorderStyle; }
            set
            {
                _useBorderStyle = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets the border side used to draw a 3D border.
        /// </summary>
        [Category("Appearance")]
        public Border3DSide BorderSide
        {
            get { return _borderSide; }
            set
            {
                _borderSide = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether the colors in use for the custom border are user defined.
        /// </summary>
        [Category("Appearance")]
        public bool UseCustomColors
        {
            get { return _useCustomColors; }
            set
            {
                _useCustomColors = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether a custom border should be painted.
        /// </summary>
        [Category("Appearance")]
        public bool UseCustomBorder
        {
            get { return _useCustomBorder; }
            set
            {
                _useCustomBorder = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether a black line should be painted as a frame border.
        /// </summary>
        [Category("Appearance")]
        public bool UseFrameBorder
        {
            get { return _useFrameBorder; }
            set
            {
                _useFrameBorder = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets a value indicating the color at which to start the gradient blend.
        /// </summary>
        [Category("Appearance")]
        public Color FromColor
        {
            get { return _fromColor; }
            set
            {
                _fromColor = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets a value indicating the color at which to end the gradient blend.
        /// </summary>
        [Category("Appearance")]
        public Color ToColor
        {
            get { return _toColor; }
            set
            {
                _toColor = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets a value indicating the angle at which to fill the control with a gradient blend.
        /// </summary>
        [Category("Appearance")]
        public float Angle
        {
            get { return _angle; }
            set
            {
                _angle = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets an image to display at the rear of the panel.
        /// </summary>
        [Category("Appearance")]
        public Image Image
        {
            get { return _image; }
            set
            {
                _image = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets the text associated with the user control.
        /// </summary>
        [Browsable(true), Category("Appearance")]
        public override string Text
        {
            get { return base.Text; }
            set
            {
                base.Text = value;
                this.Refresh();
            }
        }

        #endregion

        #region Event Handlers

        /// <summary>
        /// Overridden OnPaint method
        /// </summary>
        /// <param Name="e">PaintEventArgs</param>
        protected override void OnPaint(PaintEventArgs e)
        {
            // Initialize a rectangle appropriately
            Rectangle r = this.ClientRectangle;

            // Determine whether to draw a custom border or a blended background
            if (_useCustomBorder)
            {
                // Custom border mode replaces the blended background entirely, and it ignores
                // Angle.
                DrawCustomBorder(e.Graphics, r);
            }
            else
            {
                DrawBackground(e.Graphics, r);
            }

            // The painting order sets the layering: background or custom border first, then the
            // image, then the text, and the frame border last so it sits on top.
            DrawImage(e.Graphics, r);
            DrawText(e.Graphics, r);

            // The frame border is independent of UseCustomBorder. The frame is drawn as a black
            // line unless UseBorderStyle is set, in which case a 3D border is drawn instead.
            if (_useFrameBorder)
            {
                // Draw a black frame border
                DrawBorder(e.Graphics, r);
            }

            base.OnPaint(e);
        }

        /// <summary>
        /// The OnResize event handler
        /// </summary>
        /// <param Name="e">e</param>
        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            // The gradient and the centred image and text all depend on the client size, so the
            // pane is repainted on every resize. Passing false leaves child controls
            // uninvalidated.
            Invalidate(false);
        }

        #endregion

        #region Helper Methods

        /// <summary>
        /// Draws a custom border
        /// </summary>
        /// <param Name="g">The graphics object</param>
        /// <param Name="r">The area to paint including the parent control</param>
        private void DrawCustomBorder(Graphics g, Rectangle r)
        {
            // These values are halves of the client size.
            float middleHeight = (float)(r.Width / 2.0);
            float middleWidth = (float)(r.Height / 2.0);

            LinearGradientBrush gb = null;

            Rectangle rect = new Rectangle();
            GraphicsPath path = new GraphicsPath();

            Color fromColor = Color.Blue;
            Color toColor = Color.Blue;

            if (_useCustomColors)
            {
                fromColor = _fromColor;
                toColor = _toColor;
            }
            else
            {
                fromColor = _colorGradientActiveCaption;
                toColor = _colorGradientInactiveCaption;
            }

            g.SmoothingMode = SmoothingMode.AntiAlias;

            #region Top gradient

            // The 7 px top band starts at -1 and overlaps the middle band, which starts at y = 5.
            // This way no seam shows between them.
            rect = new Rectangle(-1, -1, r.Width + 1, 7);

            gb = new LinearGradientBrush(rect, fromColor, Color.White, LinearGradientMode.Horizontal);
            // The bell shape puts the peak colour in the horizontal centre, with the band fading
            // out to each side. Here the peak is White, at full strength.
            gb.SetSigmaBellShape(0.5f, 1.0f);
            g.FillRectangle(gb, rect);

            #endregion

            #region Middle gradient

            rect = new Rectangle(-1, 5, r.Width + 1, r.Height - 7);

            if (rect.Height > 0)
            {
                gb = new LinearGradientBrush(rect, fromColor, toColor, LinearGradientMode.Horizontal);
                // A focus of 0.5 and a scale of 0.5 make toColor reach only half strength at the
                // centre of the middle band.
                gb.SetSigmaBellShape(0.5f, 0.5f);
                g.FillRectangle(gb, rect);
            }

            #endregion

            #region Bottom gradient

            // The bottom band starts 7 px above the bottom edge.
            rect = new Rectangle(0, r.Height - 7, r.Width - 1, r.Height - 1);

            if (rect.Height > 0)
            {
                gb = new LinearGradientBrush(rect, fromColor, Color.White, LinearGradientMode.Horizontal);
                gb.SetSigmaBellShape(0.5f, 1.0f);
                g.FillRectangle(gb, rect);
            }

            #endregion

            #region Dispose

            gb.Dispose();
            path.Dispose();

            #endregion
        }

        /// <summary>
        /// Draws a border line around the control
        /// </summary>
        /// <param Name="g">The graphics object</param>
        /// <param Name="r">The area to paint including the parent control</param>
        private void DrawBorder(Graphics g, Rectangle r)
        {
            if (_useBorderStyle)
            {
                Border3DSide borderSide = _borderSide;

                // All is expanded to the four explicit side flags before it is passed to
                // DrawBorder3D.
                if (borderSide == Border3DSide.All)
                {
                    borderSide = Border3DSide.Left | Border3DSide.Top | Border3DSide.Right | Border3DSide.Bottom;
                }

                // DrawBorder3D uses the whole client rectangle, so the border occupies the
                // outermost pixels.
                ControlPaint.DrawBorder3D(g, r, _borderStyle, borderSide);
            }
            else
            {
                // Only All and the four single sides draw a line. Any other combination of side
                // flags matches no case, so no line is drawn.
                switch (_borderSide)
                {
                    case Border3DSide.All:
                        // Width-1 and Height-1 keep the 1 px pen inside the client area. Without
                        // them the right and bottom edges would be clipped.
                        g.DrawRectangle(Pens.Black, 0, 0, r.Width - 1, r.Height - 1);
                        break;
                    case Border3DSide.Top:
                        g.DrawLine(Pens.Black, 0, 0, r.Width - 1, 0);
                        break;
                    case Border3DSide.Bottom:
                        g.DrawLine(Pens.Black, 0, r.Height - 1, r.Width - 1, r.Height - 1);
                        break;
                    case Border3DSide.Left:
                        g.DrawLine(Pens.Black, 0, 0, 0, r.Height - 1);
                        break;
                    case Border3DSide.Right:
                        g.DrawLine(Pens.Black, r.Width - 1, 0, r.Width - 1, r.Height - 1);
                        break;
                }
            }
        }

        /// <summary>
        /// Draws a blended color background
        /// </summary>
        /// <param Name="g">The graphics object</param>
        /// <param Name="r">The area to paint including the parent control</param>
        private void DrawBackground(Graphics g, Rectangle r)
        {
            LinearGradientBrush gb = null;

            if (_useCustomColors)
            {
                // When both colours have the same ARGB value, no brush is created and nothing is
                // filled here. Comparing ToArgb means a named colour and an equal literal colour
                // count as the same.
                if (_fromColor.ToArgb() != _toColor.ToArgb())
                {
                    gb = new LinearGradientBrush(r, _fromColor, _toColor, _angle);
                }
                else
                {
                    gb = null;
                }
            }
            else
            {
                // Without custom colours, the blend always runs between the two title-bar colours
                // at the current Angle.
                gb = new LinearGradientBrush(r, _colorGradientActiveCaption, _colorGradientInactiveCaption, _angle);
            }

            if (gb != null)
            {
                g.FillRectangle(gb, r);
                gb.Dispose();
            }
        }

        /// <summary>
        /// Draws the text within this pane (if any)
        /// </summary>
        /// <param Name="g">The graphics object</param>
        /// <param Name="r">The area to paint, including the parent control</param>
        private void DrawText(Graphics g, Rectangle r)
        {
            // When the text is null or empty, nothing is measured or drawn.
            if (!String.IsNullOrEmpty(base.Text))
            {
                Point p = new Point();
                SizeF s = g.MeasureString(base.Text, base.Font);

                // Calculate the y margin text so that it is nicely centered vertically
                p.Y = (r.Height - Convert.ToInt32(s.Height)) / 2;

                if (_image == null)
                {
                    p.X = this.Padding.Left;
                }
                else
                {
                    // Padding.Left is applied twice: once as the gap before the image and once as
                    // the gap between the image and the text. For example, a padding of 4 and an
                    // image 16 wide put the text at x = 4 + 16 + 4 = 24.
                    p.X = this.Padding.Left + _image.Width + this.Padding.Left;
                }

                g.DrawString(base.Text, base.Font, new SolidBrush(base.ForeColor), p);
            }
        }

        /// <summary>
        /// Draws the pane image within this pane (if any)
        /// </summary>
        /// <param Name="g">The graphics object</param>
        /// <param Name="r">The area to paint, including the parent control</param>
        private void DrawImage(Graphics g, Rectangle r)
        {
            if (_image != null)
            {
                // Calculate the x and y position so that it is placed nicely in the middle left
                Point p = new Point(this.Padding.Left, (r.Height - _image.Height) / 2);

                g.DrawImage(_image, p);
            }
        }

        /// <summary>
        /// Helper method to convert a Win32 RGB value to .NET Color type.
        /// </summary>
        /// <param Name="Value">The integer (RGB) value</param>
        /// <returns>Returns a color object.</returns>
        private Color FromWin32Value(int Value)
        {
            // GetSysColor returns a COLORREF laid out as 0x00BBGGRR, so red is the low byte and
            // blue the third byte. For example, 0x00FF8000 gives r=0x00, g=0x80, b=0xFF. The high
            // byte is ignored, so the colour is always fully opaque.
            int r = (Value & 0x0ff);
            int g = ((Value >> 8) & 0xff);
            int b = ((Value >> 16) & 0xff);

            return Color.FromArgb(r, g, b);
        }

        #endregion

        #region Helper Methods

        private void HandleMouseEnter(object sender, EventArgs e)
        {
            // The pane's MouseEnter is raised with the child's event arguments.
            base.OnMouseEnter(e);
        }

        private void HandleMouseMove(object sender, MouseEventArgs e)
        {
            // The coordinates in e are relative to the child control, not to the pane.
            base.OnMouseMove(e);
        }

        private void HandleMouseHover(object sender, EventArgs e)
        {
            base.OnMouseHover(e);
        }

        #endregion

        private void Pane_ControlAdded(object sender, ControlEventArgs e)
        {
            // Each child's mouse events are forwarded to this pane's own OnMouse handlers. As a
            // result, subscribers to the pane still see enter, move and hover while the pointer is
            // over a child.
            e.Control.MouseEnter += new EventHandler(HandleMouseEnter);
            e.Control.MouseMove += new MouseEventHandler(HandleMouseMove);
            e.Control.MouseHover += new EventHandler(HandleMouseHover);
        }

        private void Pane_ControlRemoved(object sender, ControlEventArgs e)
        {
            // Removing a new delegate works because delegates compare equal by target and method.
            // Each handler is detached exactly once for every time it was attached in
            // Pane_ControlAdded.
            e.Control.MouseEnter -= new EventHandler(HandleMouseEnter);
            e.Control.MouseMove -= new MouseEventHandler(HandleMouseMove);
            e.Control.MouseHover -= new EventHandler(HandleMouseHover);
        }

        private void Pane_PaddingChanged(object sender, EventArgs e)
        {
            // Changing the padding moves the image and the text, so the pane must be repainted.
            Refresh();
        }

        #endregion

    }

    #endregion
}
