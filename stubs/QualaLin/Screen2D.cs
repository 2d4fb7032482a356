// Stand-in for the engine's 2D layer: textures, text, immediate 2D drawing and viewports. What a
// frame draws in 2D is painted into the current viewport's window when the frame is shown: each
// texture (its art is missing) as a blank rectangle with its name, each text as text.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace QualaLin
{
    public interface _TVTextureFactory
    {
        int LoadTexture(string Filename, string Name = "", int Width = -1, int Height = -1, CONST_TV_COLORKEY Colorkey = CONST_TV_COLORKEY.TV_COLORKEY_NO, bool FilterTexture = true, bool multialpha = true);
        void DeleteAll();
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0010"), CoClass(typeof(TVTextureFactoryObject))]
    public interface TVTextureFactory : _TVTextureFactory { }

    public class TVTextureFactoryObject : TVTextureFactory
    {
        /// <summary>
        /// Here the file is never opened, and Width, Height, Colorkey, FilterTexture and multialpha
        /// are ignored; the engine loads the image from Filename.
        /// </summary>
        public int LoadTexture(string Filename, string Name = "", int Width = -1, int Height = -1, CONST_TV_COLORKEY Colorkey = CONST_TV_COLORKEY.TV_COLORKEY_NO, bool FilterTexture = true, bool multialpha = true)
        {
            return Textures.Load(Name == "" ? Filename : Name);
        }

        public void DeleteAll() { Textures.Clear(); }
    }

    public interface _TVScreen2DText
    {
        int NormalFont_Create(string callname, string fontname, int fontsize, bool fontbold, bool fontitalic, bool fontunderline);
        void ACTION_BeginText();
        void ACTION_EndText();
        void NormalFont_DrawText(string text, int X, int Y, int Color, string UserFont = "");
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0011"), CoClass(typeof(TVScreen2DTextObject))]
    public interface TVScreen2DText : _TVScreen2DText { }

    public class TVScreen2DTextObject : TVScreen2DText
    {
        readonly Dictionary<string, int> sizes = new Dictionary<string, int>();

        public int NormalFont_Create(string callname, string fontname, int fontsize, bool fontbold, bool fontitalic, bool fontunderline)
        {
            sizes[callname] = fontsize;
            return sizes.Count;
        }

        public void ACTION_BeginText() { }
        public void ACTION_EndText() { }

        public void NormalFont_DrawText(string text, int X, int Y, int Color, string UserFont = "")
        {
            int size;
            Frame.Draws.Add(new Frame.Draw { Text = text, X = X, Y = Y, Color = Color, Size = sizes.TryGetValue(UserFont, out size) ? size : 12 });
        }
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0012"), CoClass(typeof(TVScreen2DImmediateClass))]
    public interface TVScreen2DImmediate
    {
        void DRAW_Texture(int texture, float x1, float y1, float x2, float y2);
    }

    public class TVScreen2DImmediateClass : TVScreen2DImmediate
    {
        public void DRAW_Texture(int texture, float x1, float y1, float x2, float y2)
        {
            Frame.Draws.Add(new Frame.Draw { Texture = texture, X = x1, Y = y1, Width = x2 - x1, Height = y2 - y1 });
        }
    }

    public interface _TVViewport
    {
        void SetHWND(int Hwnd);
        int GetHWND();
        TVCamera GetCamera();
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0013"), CoClass(typeof(TVViewportObject))]
    public interface TVViewport : _TVViewport { }

    public class TVViewportObject : TVViewport
    {
        int window;
        readonly TVCamera camera = new TVCameraClass();

        public void SetHWND(int Hwnd) { window = Hwnd; }
        public int GetHWND() { return window; }
        public TVCamera GetCamera() { return camera; }
    }

    /// <summary>The 2D draws of the frame under way, painted into the viewport's window when it is shown.</summary>
    public static class Frame
    {
        public class Draw
        {
            public int Texture, Color, Size;
            public string Text;
            public float X, Y, Width, Height;
        }

        public static readonly List<Draw> Draws = new List<Draw>();

        internal static void Paint(TVViewport viewport)
        {
            Control window = viewport == null ? null : Control.FromHandle(new IntPtr(viewport.GetHWND()));
            if (window == null || window.Width <= 0 || window.Height <= 0) return;
            var picture = new Bitmap(window.Width, window.Height);
            using (Graphics g = Graphics.FromImage(picture))
            using (var font = new Font(FontFamily.GenericSansSerif, 9))
            {
                g.Clear(Color.DimGray);
                foreach (Draw d in Draws)
                {
                    if (d.Text == null)
                    {
                        g.FillRectangle(Brushes.White, d.X, d.Y, d.Width, d.Height);
                        g.DrawRectangle(Pens.Black, d.X, d.Y, d.Width, d.Height);
                        g.DrawString(Textures.Name(d.Texture), font, Brushes.Black, d.X + 2, d.Y + 2);
                    }
                    else
                    {
                        using (var size = new Font(FontFamily.GenericSansSerif, Math.Max(6, d.Size) * 0.75f, FontStyle.Bold))
                        using (var brush = new SolidBrush(System.Drawing.Color.FromArgb(d.Color)))
                            g.DrawString(d.Text, size, brush, d.X, d.Y);
                    }
                }
            }
            Image old = window.BackgroundImage;
            window.BackgroundImage = picture;
            if (old != null) old.Dispose();
        }
    }
}
