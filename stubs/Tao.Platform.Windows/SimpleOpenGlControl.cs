// Stand-in for the parts of Tao.Platform.Windows the code calls: SimpleOpenGlControl and
// Kernel.GetTickCount. The real assembly makes its GL context through WGL/gdi32/kernel32, which
// do not exist on Linux. This one makes the context with GLX (Tao.Platform.X11's Glx) on the
// control's own X window (Mono's WinForms on X11: Control.Handle is the X window id), so the 3D
// views draw under X (and Xvfb). GetTickCount comes from Environment.TickCount.
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Tao.Platform.X11;

namespace Tao.Platform.Windows
{
    public static class Kernel
    {
        /// <summary>Milliseconds since the system started.</summary>
        public static int GetTickCount()
        {
            return Environment.TickCount;
        }
    }

    /// <summary>A control that hosts an OpenGL rendering context on its window.</summary>
    public class SimpleOpenGlControl : UserControl
    {
        const int GLX_USE_GL = 1, GLX_DOUBLEBUFFER = 5, VisualIDMask = 1;

        [DllImport("libX11.so.6")] static extern IntPtr XOpenDisplay(IntPtr name);
        [DllImport("libX11.so.6")] static extern int XGetWindowAttributes(IntPtr display, IntPtr window, IntPtr attributes);
        [DllImport("libX11.so.6")] static extern IntPtr XVisualIDFromVisual(IntPtr visual);
        [DllImport("libX11.so.6")] static extern IntPtr XGetVisualInfo(IntPtr display, IntPtr mask, ref XVisualInfo template, out int count);
        [DllImport("libX11.so.6")] static extern int XFree(IntPtr data);
        [DllImport("libX11.so.6")] static extern int XSync(IntPtr display, bool discard);
        // Tao.Platform.X11's array overload of glXGetConfig does not return the value, so it is declared here.
        [DllImport("libGL.so.1")] static extern int glXGetConfig(IntPtr display, IntPtr visualInfo, int attribute, out int value);
        [DllImport("libGL.so.1")] static extern void glFinish();
        [DllImport("libGL.so.1")] static extern int glGetError();

        IntPtr display = IntPtr.Zero;
        IntPtr context = IntPtr.Zero;
        bool doubleBuffered;
        int contextThread;

        public SimpleOpenGlControl()
        {
            // GL paints the whole window; WinForms must not erase or buffer it.
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.Opaque, true);
            SetStyle(ControlStyles.DoubleBuffer | ControlStyles.OptimizedDoubleBuffer, false);
            AccumBits = 0; ColorBits = 32; DepthBits = 16; StencilBits = 0;
            AutoMakeCurrent = true; AutoSwapBuffers = true;
        }

        [DefaultValue(typeof(byte), "0")] public byte AccumBits { get; set; }
        [DefaultValue(typeof(byte), "32")] public byte ColorBits { get; set; }
        [DefaultValue(typeof(byte), "16")] public byte DepthBits { get; set; }
        [DefaultValue(typeof(byte), "0")] public byte StencilBits { get; set; }
        public bool AutoCheckErrors { get; set; }
        public bool AutoFinish { get; set; }
        public bool AutoMakeCurrent { get; set; }
        public bool AutoSwapBuffers { get; set; }

        /// <summary>Creates the GL context for the control's window and makes it current.</summary>
        public void InitializeContexts()
        {
            if (context != IntPtr.Zero) return;
            IntPtr window = Handle;
            display = MonoDisplay();
            if (display == IntPtr.Zero) display = XOpenDisplay(IntPtr.Zero);
            if (display == IntPtr.Zero) throw new InvalidOperationException("No X display for the OpenGL control.");
            XSync(display, false);

            // The context must use the window's own visual, or glXMakeCurrent refuses the window.
            IntPtr attributes = Marshal.AllocHGlobal(512);
            IntPtr visual;
            try
            {
                if (XGetWindowAttributes(display, window, attributes) == 0)
                    throw new InvalidOperationException("The control's X window was not found.");
                visual = Marshal.ReadIntPtr(attributes, 24); // after x, y, width, height, border_width, depth
            }
            finally { Marshal.FreeHGlobal(attributes); }

            XVisualInfo template = new XVisualInfo();
            template.visualid = XVisualIDFromVisual(visual);
            int count;
            IntPtr info = XGetVisualInfo(display, (IntPtr)VisualIDMask, ref template, out count);
            if (info == IntPtr.Zero || count == 0)
                throw new InvalidOperationException("No visual information for the control's window.");
            try
            {
                int value;
                if (glXGetConfig(display, info, GLX_USE_GL, out value) != 0 || value == 0)
                    throw new InvalidOperationException("The window's visual does not support OpenGL.");
                glXGetConfig(display, info, GLX_DOUBLEBUFFER, out value);
                doubleBuffered = value != 0;
                context = Glx.glXCreateContext(display, info, IntPtr.Zero, true);
            }
            finally { XFree(info); }
            if (context == IntPtr.Zero) throw new InvalidOperationException("glXCreateContext failed.");
            contextThread = System.Threading.Thread.CurrentThread.ManagedThreadId;
            MakeCurrent();
        }

        /// <summary>The X display connection of Mono's WinForms, so GL and the window share it.</summary>
        static IntPtr MonoDisplay()
        {
            Type t = typeof(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11");
            if (t == null) return IntPtr.Zero;
            var f = t.GetField("DisplayHandle", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Public);
            return f == null ? IntPtr.Zero : (IntPtr)f.GetValue(null);
        }

        /// <summary>Releases and destroys the GL context.</summary>
        public void DestroyContexts()
        {
            // Called from a finalizer the X connection belongs to another thread: leave it.
            if (context == IntPtr.Zero || System.Threading.Thread.CurrentThread.ManagedThreadId != contextThread) return;
            Glx.glXMakeCurrent(display, IntPtr.Zero, IntPtr.Zero);
            Glx.glXDestroyContext(display, context);
            context = IntPtr.Zero;
        }

        public void MakeCurrent()
        {
            if (context != IntPtr.Zero && IsHandleCreated)
                Glx.glXMakeCurrent(display, Handle, context);
        }

        public void SwapBuffers()
        {
            if (context == IntPtr.Zero || !IsHandleCreated) return;
            if (doubleBuffered) Glx.glXSwapBuffers(display, Handle);
            else glFinish();
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            if (context == IntPtr.Zero) base.OnPaintBackground(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (context == IntPtr.Zero) { base.OnPaint(e); return; }
            if (AutoMakeCurrent) MakeCurrent();
            base.OnPaint(e);
            if (AutoFinish) glFinish();
            if (AutoSwapBuffers) SwapBuffers();
            if (AutoCheckErrors)
            {
                int error = glGetError();
                if (error != 0) throw new InvalidOperationException("OpenGL error " + error);
            }
        }

        protected override void OnHandleDestroyed(EventArgs e)
        {
            // The context outlives the window; it is only released from it.
            if (context != IntPtr.Zero && System.Threading.Thread.CurrentThread.ManagedThreadId == contextThread) Glx.glXMakeCurrent(display, IntPtr.Zero, IntPtr.Zero);
            base.OnHandleDestroyed(e);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) DestroyContexts();
            base.Dispose(disposing);
        }

        [StructLayout(LayoutKind.Sequential)]
        struct XVisualInfo
        {
            public IntPtr visual;
            public IntPtr visualid;
            public int screen;
            public int depth;
            public int c_class;
            public IntPtr red_mask, green_mask, blue_mask;
            public int colormap_size;
            public int bits_per_rgb;
        }
    }
}
