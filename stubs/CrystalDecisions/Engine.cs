// Stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine), written from the
// report classes of Contabilidad (Inf*.Designer.cs, Cached*.vb/.cs) and the forms that fill them
// with SetDataSource(DataSet) and hand them to the viewer. A report keeps the data it is given (its
// tables Cabecera, Detalle ...) and its sections; CrystalReportViewer shows those tables.
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        private readonly ReportDefinition definicion = new ReportDefinition();

        // Los datos del informe, tal como los da SetDataSource.
        internal DataSet Datos { get; private set; }

        public ReportDefinition ReportDefinition
        {
            get { return definicion; }
        }

        public virtual void SetDataSource(DataSet dataSet)
        {
            Datos = dataSet;
        }

        // Nombre con que el visor titula el informe.
        internal virtual string Titulo
        {
            get { return GetType().Name; }
        }
    }

    // Base de las clases generadas desde un .rpt (InfEncabezadoLibro, inIc ...).
    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }

        public virtual bool NewGenerator { get; set; }

        public virtual string FullResourceName { get; set; }

        internal override string Titulo
        {
            get
            {
                var nombre = ResourceName;
                return string.IsNullOrEmpty(nombre) ? base.Titulo : nombre.Replace(".rpt", "");
            }
        }
    }

    public class ReportDefinition
    {
        private readonly Sections secciones = new Sections();

        public Sections Sections
        {
            get { return secciones; }
        }
    }

    // Las secciones del informe en su orden; sin el .rpt, cada una nace cuando se la pide.
    public class Sections
    {
        private readonly List<Section> lista = new List<Section>();

        public Section this[int index]
        {
            get
            {
                while (lista.Count <= index)
                    lista.Add(new Section("Section" + (lista.Count + 1)));
                return lista[index];
            }
        }

        public int Count
        {
            get { return lista.Count; }
        }
    }

    public class Section
    {
        internal Section(string nombre)
        {
            Name = nombre;
        }

        public string Name { get; private set; }
    }
}
