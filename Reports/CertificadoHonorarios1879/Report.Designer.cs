namespace Reports
{
    using System;
    using System.Drawing.Printing;
    using Stimulsoft.Base;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Print;

    public partial class Report : Stimulsoft.Report.StiReport
    {
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e) 
        { 
            sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '"+ToString(RutEmpresa ?? string.Empty).Replace("'", "''")+"'"; 
        } 

        public void GetTablaGrupo_SqlCommand(object sender, System.EventArgs e) 
        { 
            TablaGrupo.SqlCommand = @"SELECT tipo,codigo,descripcion
	FROM ConResultadoIfrsEnc
where tipo = "+ToString(tipo)+" AND codigo="+ToString(codigo); 
        } 

        public void GethonInforme_SqlCommand(object sender, System.EventArgs e) 
        { 
            honInforme.SqlCommand = "execute sp_HonCertificado1879 "+ToString(periodo)+@"
"; 
        } 

        public void GetFactores_SqlCommand(object sender, System.EventArgs e) 
        { 
            Factores.SqlCommand = @"SELECT  [tipo]
	,[periodo]
	,[mes01]
	,[mes02]
	,[mes03]
	,[mes04]
	,[mes05]
	,[mes06]
	,[mes07]
	,[mes08]
	,[mes09]
	,[mes10]
	,[mes11]
	,[mes12]
	,[loging]
	,[fecing]
	,[logmod]
	,[fecmod]
	FROM [conFactores]
	where tipo= 1 and periodo="+ToString(periodo); 
        } 

		public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public sp_Registro_SelDataSource() : 
				base("ConexiónPrixusAlremex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
			{
			}

			#region Properties
			public virtual int idcomuna
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["idcomuna"], typeof(int), true);
				}
			}
			public virtual string empresa
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["empresa"], typeof(string), true);
				}
			}
			public virtual int rutemp
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["rutemp"], typeof(int), true);
				}
			}
			public virtual string digemp
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["digemp"], typeof(string), true);
				}
			}
			public virtual string diremp
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["diremp"], typeof(string), true);
				}
			}
			public virtual int regemp
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["regemp"], typeof(int), true);
				}
			}
			public virtual string ciudad
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["ciudad"], typeof(string), true);
				}
			}
			public virtual string fonemp1
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["fonemp1"], typeof(string), true);
				}
			}
			public virtual string faxemp1
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["faxemp1"], typeof(string), true);
				}
			}
			public virtual string emaemp
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["emaemp"], typeof(string), true);
				}
			}
			public virtual string giremp
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["giremp"], typeof(string), true);
				}
			}
			public virtual string codigo_postal
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["codigo_postal"], typeof(string), true);
				}
			}
			public virtual int codigo_actividad
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["codigo_actividad"], typeof(int), true);
				}
			}
			public virtual string nombre_rep
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["nombre_rep"], typeof(string), true);
				}
			}
			public virtual int rut_rep
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["rut_rep"], typeof(int), true);
				}
			}
			public virtual string dv_rep
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["dv_rep"], typeof(string), true);
				}
			}
			public virtual string giro
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["giro"], typeof(string), true);
				}
			}
			public virtual string oficina_sii
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["oficina_sii"], typeof(string), true);
				}
			}
			public virtual System.DateTime fecha_resol
			{
				get
				{
					return (System.DateTime)Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true);
				}
			}
			public virtual int numero_resol
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["numero_resol"], typeof(int), true);
				}
			}
			public virtual string observaciones
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["observaciones"], typeof(string), true);
				}
			}
			public virtual string Comuna
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["Comuna"], typeof(string), true);
				}
			}
			public virtual string nombre_fantasia
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true);
				}
			}
			#endregion Properties
		}

		public class TablaGrupoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public TablaGrupoDataSource() : 
				base("ConexiónPrixusAlremex", "TablaGrupo", "TablaGrupo", "", true, false, 30)
			{
			}

			#region Properties
			public virtual int tipo
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["tipo"], typeof(int), true);
				}
			}
			public virtual int codigo
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["codigo"], typeof(int), true);
				}
			}
			public virtual string descripcion
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(string), true);
				}
			}
			#endregion Properties
		}

		public class honInformeDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public honInformeDataSource() : 
				base("ConexiónPrixusAlremex", "honInforme", "honInforme", "", true, false, 30)
			{
			}

			#region Properties
			public virtual int periodo
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["periodo"], typeof(int), true);
				}
			}
			public virtual int mes
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["mes"], typeof(int), true);
				}
			}
			public virtual int rut
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["rut"], typeof(int), true);
				}
			}
			public virtual int tipohonorario
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["tipohonorario"], typeof(int), true);
				}
			}
			public virtual int monto_total
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["monto_total"], typeof(int), true);
				}
			}
			public virtual int monto_retencion
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["monto_retencion"], typeof(int), true);
				}
			}
			public virtual int correlativo
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["correlativo"], typeof(int), true);
				}
			}
			public virtual decimal factor
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["factor"], typeof(decimal), true);
				}
			}
			public virtual decimal monto_totalfactor
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["monto_totalfactor"], typeof(decimal), true);
				}
			}
			public virtual string nomcte
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["nomcte"], typeof(string), true);
				}
			}
			public virtual int digcte
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["digcte"], typeof(int), true);
				}
			}
			public virtual string rutcompleto
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["rutcompleto"], typeof(string), true);
				}
			}
			public virtual int monto_prestamo
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["monto_prestamo"], typeof(int), true);
				}
			}
			public virtual decimal monto_retencionfactor
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["monto_retencionfactor"], typeof(decimal), true);
				}
			}
			public virtual decimal monto_prestamofactor
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["monto_prestamofactor"], typeof(decimal), true);
				}
			}
			#endregion Properties
		}

		public class FactoresDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
		{
			public FactoresDataSource() : 
				base("ConexiónPrixusAlremex", "Factores", "Factores", "", true, false, 30)
			{
			}

			#region Properties
			public virtual int tipo
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["tipo"], typeof(int), true);
				}
			}
			public virtual int periodo
			{
				get
				{
					return (int)Stimulsoft.Report.StiReport.ChangeType(this["periodo"], typeof(int), true);
				}
			}
			public virtual decimal mes01
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes01"], typeof(decimal), true);
				}
			}
			public virtual decimal mes02
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes02"], typeof(decimal), true);
				}
			}
			public virtual decimal mes03
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes03"], typeof(decimal), true);
				}
			}
			public virtual decimal mes04
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes04"], typeof(decimal), true);
				}
			}
			public virtual decimal mes05
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes05"], typeof(decimal), true);
				}
			}
			public virtual decimal mes06
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes06"], typeof(decimal), true);
				}
			}
			public virtual decimal mes07
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes07"], typeof(decimal), true);
				}
			}
			public virtual decimal mes08
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes08"], typeof(decimal), true);
				}
			}
			public virtual decimal mes09
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes09"], typeof(decimal), true);
				}
			}
			public virtual decimal mes10
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes10"], typeof(decimal), true);
				}
			}
			public virtual decimal mes11
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes11"], typeof(decimal), true);
				}
			}
			public virtual decimal mes12
			{
				get
				{
					return (decimal)Stimulsoft.Report.StiReport.ChangeType(this["mes12"], typeof(decimal), true);
				}
			}
			public virtual string loging
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["loging"], typeof(string), true);
				}
			}
			public virtual System.DateTime fecing
			{
				get
				{
					return (System.DateTime)Stimulsoft.Report.StiReport.ChangeType(this["fecing"], typeof(System.DateTime), true);
				}
			}
			public virtual string logmod
			{
				get
				{
					return (string)Stimulsoft.Report.StiReport.ChangeType(this["logmod"], typeof(string), true);
				}
			}
			public virtual System.DateTime fecmod
			{
				get
				{
					return (System.DateTime)Stimulsoft.Report.StiReport.ChangeType(this["fecmod"], typeof(System.DateTime), true);
				}
			}
			#endregion Properties
		}
    }
}
