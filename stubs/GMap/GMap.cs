// Stand-in for GMap.NET (the map control of GMap.NET / GMap.NET.WindowsForms): map tiles need the
// network, so GMapControl keeps position, zoom, overlays and markers and draws the markers on a
// blank surface at their Web-Mercator pixel points; clicking a marker raises OnMarkerClick, the left
// button drags the map and the wheel zooms. No geocoding: GetLatLngFromGeocoder finds nothing. The
// tile events exist but never fire. Only the members the Client calls.
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GMap.NET;
using GMap.NET.WindowsForms;

namespace GMap.NET
{
    public enum MapType { GoogleMap, GoogleSatellite, GoogleHybrid }
    public enum AccessMode { ServerOnly, ServerAndCache, CacheOnly }
    public enum GeoCoderStatusCode { Unknown = -1, Success = 200, UnknownAddress = 602 }

    public struct PointLatLng
    {
        public PointLatLng(double lat, double lng) { Lat = lat; Lng = lng; }
        public double Lat { get; set; }
        public double Lng { get; set; }
        public bool IsEmpty => Lat == 0 && Lng == 0;
    }

    public struct RectLatLng
    {
        public RectLatLng(double lat, double lng, double widthLng, double heightLat) { Lat = lat; Lng = lng; WidthLng = widthLng; HeightLat = heightLat; }
        public double Lat { get; set; }
        public double Lng { get; set; }
        public double WidthLng { get; set; }
        public double HeightLat { get; set; }
        public bool IsEmpty => Lat == 0 && Lng == 0 && WidthLng == 0 && HeightLat == 0;
    }

    public class GMaps
    {
        public static GMaps Instance { get; } = new GMaps();
        public bool UseRouteCache { get; set; }
        public bool UseGeocoderCache { get; set; }
        public bool UsePlacemarkCache { get; set; }
        /// <summary>
        /// Mode and the cache flags are stored and never read. No tiles or geocoder results are
        /// loaded here, whereas GMap.NET uses these settings to choose between server and cache.
        /// </summary>
        public AccessMode Mode { get; set; }
        public string Language { get; set; } = "en";

        public PointLatLng GetLatLngFromGeocoder(string keywords, out GeoCoderStatusCode status)
        {
            status = GeoCoderStatusCode.UnknownAddress;
            return new PointLatLng();
        }
    }
}

namespace GMap.NET.WindowsForms
{
    public enum MarkerTooltipMode { OnMouseOver, Never, Always }

    public delegate void MarkerClick(GMapMarker item);
    public delegate void TileLoadStart(int loaderId);
    public delegate void TileLoadComplete(int loaderId);

    public class GMapMarker
    {
        public GMapMarker(PointLatLng pos) { Position = pos; }
        public PointLatLng Position { get; set; }
        /// The marker's point on the control, set each time the map draws.
        public Point LocalPosition { get; set; }
        public Size Size { get; set; } = new Size(16, 16);
        public object Tag { get; set; }
        public string ToolTipText { get; set; }
        public MarkerTooltipMode TooltipMode { get; set; }
        internal Rectangle Area => new Rectangle(LocalPosition.X - Size.Width / 2, LocalPosition.Y - Size.Height, Size.Width, Size.Height);

        public virtual void OnRender(Graphics g)
        {
            var p = LocalPosition;
            g.FillPolygon(Brushes.Red, new[] { p, new Point(p.X - 6, p.Y - 12), new Point(p.X + 6, p.Y - 12) });
            g.FillEllipse(Brushes.Red, p.X - 6, p.Y - 18, 12, 12);
        }
    }

    public class GMapOverlay
    {
        public GMapOverlay(System.Windows.Forms.GMapControl control, string id)
        {
            Control = control;
            Id = id;
            Markers.CollectionChanged += (s, e) => Control?.Invalidate();
        }
        public System.Windows.Forms.GMapControl Control { get; }
        public string Id { get; }
        public ObservableCollection<GMapMarker> Markers { get; } = new ObservableCollection<GMapMarker>();
    }
}

namespace System.Windows.Forms
{
    public class GMapControl : UserControl
    {
        int zoom = 1;
        PointLatLng position;
        Point dragFrom;
        bool dragging, moved;

        public GMapControl()
        {
            DoubleBuffered = true;
            BackColor = Color.White;
            Overlays.CollectionChanged += (s, e) => Invalidate();
        }

        public event MarkerClick OnMarkerClick;
#pragma warning disable CS0067 // no tiles are loaded
        public event TileLoadStart OnTileLoadStart;
        public event TileLoadComplete OnTileLoadComplete;
#pragma warning restore CS0067

        public ObservableCollection<GMapOverlay> Overlays { get; } = new ObservableCollection<GMapOverlay>();
        /// <summary>
        /// MapType is only stored and changes nothing that is drawn, whereas GMap.NET takes its
        /// tiles from the provider it names.
        /// </summary>
        public MapType MapType { get; set; }
        public int MaxZoom { get; set; } = 17;
        public int MinZoom { get; set; } = 1;
        public bool CanDragMap { get; set; } = true;
        public bool MarkersEnabled { get; set; } = true;
        public MouseButtons DragButton { get; set; } = MouseButtons.Right;
        public int Zoom { get => zoom; set { zoom = Math.Max(MinZoom, Math.Min(MaxZoom, value)); Invalidate(); } }
        public PointLatLng CurrentPosition { get => position; set { position = value; Invalidate(); } }

        public RectLatLng CurrentViewArea
        {
            get
            {
                var tl = FromLocal(new Point(0, 0));
                var br = FromLocal(new Point(ClientSize.Width, ClientSize.Height));
                return new RectLatLng(tl.Lat, tl.Lng, br.Lng - tl.Lng, tl.Lat - br.Lat);
            }
        }

        /// <summary>
        /// This only repaints the blank surface and the markers; GMap.NET reloads the map's tiles
        /// here.
        /// </summary>
        public void ReloadMap() => Invalidate();

        /// Centres on the markers of the overlay and takes the largest zoom that shows them all.
        public bool ZoomAndCenterMarkers(string overlayId)
        {
            var ms = Overlays.Where(o => overlayId == null || o.Id == overlayId).SelectMany(o => o.Markers).ToList();
            if (ms.Count == 0) return false;
            double n = ms.Max(m => m.Position.Lat), s = ms.Min(m => m.Position.Lat), w = ms.Min(m => m.Position.Lng), e = ms.Max(m => m.Position.Lng);
            position = new PointLatLng((n + s) / 2, (w + e) / 2);
            int z = MaxZoom;
            while (z > MinZoom)
            {
                var a = World(new PointLatLng(n, w), z);
                var b = World(new PointLatLng(s, e), z);
                if (b.X - a.X <= ClientSize.Width && b.Y - a.Y <= ClientSize.Height) break;
                z--;
            }
            Zoom = z;
            return true;
        }

        public Image ToImage()
        {
            var bmp = new Bitmap(Math.Max(1, ClientSize.Width), Math.Max(1, ClientSize.Height));
            using (var g = Graphics.FromImage(bmp)) Draw(g);
            return bmp;
        }

        // Web-Mercator pixel of a point at a zoom: 256 * 2^zoom pixels around the world.
        static PointF World(PointLatLng p, int z)
        {
            double size = 256 * Math.Pow(2, z), lat = Math.Max(-85.05, Math.Min(85.05, p.Lat)) * Math.PI / 180;
            return new PointF((float)((p.Lng + 180) / 360 * size), (float)((1 - Math.Log(Math.Tan(lat) + 1 / Math.Cos(lat)) / Math.PI) / 2 * size));
        }

        Point ToLocal(PointLatLng p)
        {
            PointF a = World(p, zoom), c = World(position, zoom);
            return new Point((int)Math.Round(a.X - c.X + ClientSize.Width / 2.0), (int)Math.Round(a.Y - c.Y + ClientSize.Height / 2.0));
        }

        PointLatLng FromLocal(Point p)
        {
            var c = World(position, zoom);
            double size = 256 * Math.Pow(2, zoom), x = c.X + p.X - ClientSize.Width / 2.0, y = c.Y + p.Y - ClientSize.Height / 2.0;
            return new PointLatLng(Math.Atan(Math.Sinh(Math.PI * (1 - 2 * y / size))) * 180 / Math.PI, x / size * 360 - 180);
        }

        void Draw(Graphics g)
        {
            g.Clear(BackColor);
            if (!MarkersEnabled) return;
            foreach (var o in Overlays)
                foreach (var m in o.Markers)
                {
                    m.LocalPosition = ToLocal(m.Position);
                    m.OnRender(g);
                    // Only tooltips in Always mode are drawn. A marker set to OnMouseOver shows no
                    // tooltip on hover here, unlike GMap.NET.
                    if (m.TooltipMode == MarkerTooltipMode.Always && !string.IsNullOrEmpty(m.ToolTipText))
                    {
                        var r = m.Area;
                        g.FillRectangle(Brushes.LightYellow, new RectangleF(r.Right, r.Top, g.MeasureString(m.ToolTipText, Font).Width, Font.Height));
                        g.DrawString(m.ToolTipText, Font, Brushes.Black, r.Right, r.Top);
                    }
                }
        }

        protected override void OnPaint(PaintEventArgs e) { base.OnPaint(e); Draw(e.Graphics); }
        protected override void OnResize(EventArgs e) { base.OnResize(e); Invalidate(); }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            dragging = CanDragMap && e.Button == DragButton;
            moved = false;
            dragFrom = e.Location;
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (!dragging || e.Location == dragFrom) return;
            moved = true;
            var c = new Point(ClientSize.Width / 2 - e.X + dragFrom.X, ClientSize.Height / 2 - e.Y + dragFrom.Y);
            position = FromLocal(c);
            dragFrom = e.Location;
            Invalidate();
        }

        protected override void OnMouseUp(MouseEventArgs e) { base.OnMouseUp(e); dragging = false; }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (e.Button != MouseButtons.Left || !MarkersEnabled || moved) return;
            var hit = Overlays.SelectMany(o => o.Markers).LastOrDefault(m => m.Area.Contains(e.Location));
            if (hit != null) OnMarkerClick?.Invoke(hit);
        }

        protected override void OnMouseWheel(MouseEventArgs e) { base.OnMouseWheel(e); Zoom += Math.Sign(e.Delta); }
    }
}
