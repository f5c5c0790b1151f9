// Stand-in for ComponentOne's C1.Win.C1Ribbon (not the real control): a ribbon built on WinForms
// buttons. The row of visible tabs stays on top; choosing a tab shows its groups' buttons and
// raises the tab's Select; clicking a button raises its Click.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    public enum TextImageRelation
    {
        ImageAboveText
    }

    public class C1Ribbon : Control, ISupportInitialize
    {
        private readonly FlowLayoutPanel pestanas = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 30 };
        private readonly FlowLayoutPanel contenido = new FlowLayoutPanel { Dock = DockStyle.Fill };
        private RibbonTab seleccionada;
        private bool iniciando;

        public C1Ribbon()
        {
            Tabs = new RibbonTabCollection(this);
            Controls.Add(contenido);
            Controls.Add(pestanas);
        }

        /// <summary>
        /// The application menu, configuration toolbar and quick access toolbar are only stored in
        /// this stub and never drawn, unlike C1Ribbon, which shows them around the tabs.
        /// </summary>
        public RibbonApplicationMenu ApplicationMenuHolder { get; set; }
        public RibbonConfigToolBar ConfigToolBarHolder { get; set; }
        public RibbonQat QatHolder { get; set; }
        public RibbonTabCollection Tabs { get; private set; }

        public void BeginInit()
        {
            iniciando = true;
        }

        public void EndInit()
        {
            iniciando = false;
            Construir();
        }

        internal void Construir()
        {
            if (iniciando)
                return;
            if (seleccionada == null || !seleccionada.Visible)
                seleccionada = null;
            pestanas.Controls.Clear();
            foreach (var tab in Tabs)
            {
                if (!tab.Visible)
                    continue;
                if (seleccionada == null)
                    seleccionada = tab;
                var boton = new Button { Text = tab.Text, AutoSize = true, FlatStyle = FlatStyle.Flat, Name = tab.Name };
                boton.Font = new Font(boton.Font, tab == seleccionada ? FontStyle.Bold : FontStyle.Regular);
                var elegida = tab;
                boton.Click += delegate { Elegir(elegida); };
                pestanas.Controls.Add(boton);
            }
            contenido.Controls.Clear();
            if (seleccionada == null)
                return;
            foreach (var grupo in seleccionada.Groups)
            {
                var caja = new GroupBox { Text = grupo.Text, AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, Name = grupo.Name };
                var fila = new FlowLayoutPanel { AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, WrapContents = false, Location = new Point(3, 16) };
                foreach (var item in grupo.Items)
                {
                    // Every button here gets its image above its text and a size of at least 80 by
                    // 60, and RibbonButton.TextImageRelation is ignored, whereas C1Ribbon lays
                    // each button out by that property.
                    var boton = new Button
                    {
                        Text = item.Text,
                        Name = item.Name,
                        Image = item.LargeImage ?? item.SmallImage,
                        TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText,
                        AutoSize = true,
                        MinimumSize = new Size(80, 60)
                    };
                    var pulsado = item;
                    boton.Click += delegate { pulsado.OnClick(); };
                    fila.Controls.Add(boton);
                }
                caja.Controls.Add(fila);
                contenido.Controls.Add(caja);
            }
        }

        private void Elegir(RibbonTab tab)
        {
            seleccionada = tab;
            Construir();
            tab.OnSelect();
        }
    }

    public class RibbonTabCollection : Collection<RibbonTab>
    {
        private readonly C1Ribbon ribbon;

        internal RibbonTabCollection(C1Ribbon ribbon)
        {
            this.ribbon = ribbon;
        }

        protected override void InsertItem(int index, RibbonTab item)
        {
            base.InsertItem(index, item);
            item.Ribbon = ribbon;
            ribbon.Construir();
        }
    }

    public class RibbonTab
    {
        private bool visible = true;

        public RibbonTab()
        {
            Groups = new Collection<RibbonGroup>();
        }

        public event EventHandler Select;

        internal C1Ribbon Ribbon { get; set; }
        public string Name { get; set; }
        public string Text { get; set; }
        public Collection<RibbonGroup> Groups { get; private set; }

        public bool Visible
        {
            get { return visible; }
            set
            {
                visible = value;
                if (Ribbon != null)
                    Ribbon.Construir();
            }
        }

        internal void OnSelect()
        {
            if (Select != null)
                Select(this, EventArgs.Empty);
        }
    }

    public class RibbonGroup
    {
        public RibbonGroup()
        {
            Items = new Collection<RibbonButton>();
        }

        public string Name { get; set; }
        public string Text { get; set; }
        public Collection<RibbonButton> Items { get; private set; }
    }

    public class RibbonButton
    {
        public event EventHandler Click;

        public string Name { get; set; }
        public string Text { get; set; }
        public Image LargeImage { get; set; }
        public Image SmallImage { get; set; }
        public TextImageRelation TextImageRelation { get; set; }

        internal void OnClick()
        {
            if (Click != null)
                Click(this, EventArgs.Empty);
        }
    }

    public class RibbonApplicationMenu
    {
        public string Name { get; set; }
        public Image LargeImage { get; set; }
    }

    public class RibbonConfigToolBar
    {
        public string Name { get; set; }
    }

    public class RibbonQat
    {
        public string Name { get; set; }
    }
}
