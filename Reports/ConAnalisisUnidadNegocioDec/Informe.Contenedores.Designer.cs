using System;
using System.Collections.Generic;

namespace Reports
{
    /// <summary>
    /// Contiene la definición de un informe de StiReport.
    /// </summary>
    public partial class Informe : Stimulsoft.Report.StiReport
    {
		/// <summary>
		/// Sets each component's Page and Parent, hooks the band events, lists the aggregate
		/// objects and builds the band and data dictionary trees. Every field used here must
		/// already hold an object, or the first cast throws NullReferenceException. Parent is the
		/// band that holds a text box, or the page itself for a band, and it should agree with the
		/// Components lists built below.
		/// </summary>
		public void InitializeComponent5()
		{

			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_numero).Interaction = Datasp_conAnalisisCtaCte_numero_Interaction;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_numero).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_numero).Parent = Datasp_conAnalisisCtaCte;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_TipoComprobante).Interaction = Datasp_conAnalisisCtaCte_TipoComprobante_Interaction;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_TipoComprobante).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_TipoComprobante).Parent = Datasp_conAnalisisCtaCte;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_glosa_linea).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_glosa_linea).Parent = Datasp_conAnalisisCtaCte;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_debe).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_debe).Parent = Datasp_conAnalisisCtaCte;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_haber).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Datasp_conAnalisisCtaCte_haber).Parent = Datasp_conAnalisisCtaCte;
			((Stimulsoft.Report.Components.StiComponent)Text16).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text16).Parent = Datasp_conAnalisisCtaCte;
			((Stimulsoft.Report.Components.StiComponent)Text21).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text21).Parent = Datasp_conAnalisisCtaCte;
			((Stimulsoft.Report.Components.StiComponent)Text25).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text25).Parent = Datasp_conAnalisisCtaCte;
			((Stimulsoft.Report.Components.StiComponent)GroupFooterBand3).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)GroupFooterBand3).Parent = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text75).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text75).Parent = GroupFooterBand3;
			((Stimulsoft.Report.Components.StiComponent)Text71).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text71).Parent = GroupFooterBand3;
			((Stimulsoft.Report.Components.StiComponent)Text72).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text72).Parent = GroupFooterBand3;
			((Stimulsoft.Report.Components.StiComponent)Text74).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text74).Parent = GroupFooterBand3;
			((Stimulsoft.Report.Components.StiComponent)Text3).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text3).Parent = GroupFooterBand3;
			((Stimulsoft.Report.Components.StiComponent)Text19).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text19).Parent = GroupFooterBand3;
			((Stimulsoft.Report.Components.StiComponent)GroupFooterBand1).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)GroupFooterBand1).Parent = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text34).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text34).Parent = GroupFooterBand1;
			((Stimulsoft.Report.Components.StiComponent)Text31).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text31).Parent = GroupFooterBand1;
			((Stimulsoft.Report.Components.StiComponent)Text32).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text32).Parent = GroupFooterBand1;
			((Stimulsoft.Report.Components.StiComponent)Text33).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text33).Parent = GroupFooterBand1;
			((Stimulsoft.Report.Components.StiComponent)FooterBand1).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)FooterBand1).Parent = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text79).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text79).Parent = FooterBand1;
			((Stimulsoft.Report.Components.StiComponent)Text76).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text76).Parent = FooterBand1;
			((Stimulsoft.Report.Components.StiComponent)Text77).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text77).Parent = FooterBand1;
			((Stimulsoft.Report.Components.StiComponent)Text78).Page = PorUnidad;
			((Stimulsoft.Report.Components.StiComponent)Text78).Parent = FooterBand1;
			((Stimulsoft.Report.Components.StiComponent)PorCuenta).Report = this;
			// The watermark is assigned only to this page object. Other pages keep whatever
			// watermark they have.
			PorCuenta.Watermark = PorCuenta_Watermark;
			((Stimulsoft.Report.Components.StiComponent)PageHeaderBand2).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)PageHeaderBand2).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text8).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text8).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text17).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text17).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text18).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text18).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text28).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text28).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text29).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text29).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text30).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text30).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text38).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text38).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text39).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text39).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text40).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text40).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text41).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text41).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text42).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text42).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text43).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text43).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text44).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text44).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text45).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text45).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text46).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text46).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text95).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text95).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text96).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text96).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text97).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text97).Parent = PageHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)PageFooterBand2).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)PageFooterBand2).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text90).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text90).Parent = PageFooterBand2;
			((Stimulsoft.Report.Components.StiComponent)Text91).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text91).Parent = PageFooterBand2;
			((Stimulsoft.Report.Components.StiComponent)GroupHeaderBand2).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)GroupHeaderBand2).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text47).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text47).Parent = GroupHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)HeaderBand2).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)HeaderBand2).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text48).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text48).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text49).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text49).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text50).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text50).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text51).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text51).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text52).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text52).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text53).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text53).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text54).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text54).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text55).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text55).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text56).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text56).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)Text93).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text93).Parent = HeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)GroupHeaderBand4).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)GroupHeaderBand4).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)DataBand1).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)DataBand1).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text57).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text57).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text58).Interaction = Text58_Interaction;
			((Stimulsoft.Report.Components.StiComponent)Text58).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text58).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text59).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text59).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text60).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text60).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text61).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text61).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text62).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text62).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text63).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text63).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text64).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text64).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text65).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text65).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text70).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text70).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)Text94).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text94).Parent = DataBand1;
			((Stimulsoft.Report.Components.StiComponent)GroupFooterBand4).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)GroupFooterBand4).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text83).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text83).Parent = GroupFooterBand4;
			((Stimulsoft.Report.Components.StiComponent)Text80).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text80).Parent = GroupFooterBand4;
			((Stimulsoft.Report.Components.StiComponent)Text81).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text81).Parent = GroupFooterBand4;
			((Stimulsoft.Report.Components.StiComponent)Text82).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text82).Parent = GroupFooterBand4;
			((Stimulsoft.Report.Components.StiComponent)GroupFooterBand2).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)GroupFooterBand2).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text69).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text69).Parent = GroupFooterBand2;
			((Stimulsoft.Report.Components.StiComponent)Text66).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text66).Parent = GroupFooterBand2;
			((Stimulsoft.Report.Components.StiComponent)Text67).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text67).Parent = GroupFooterBand2;
			((Stimulsoft.Report.Components.StiComponent)Text68).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text68).Parent = GroupFooterBand2;
			((Stimulsoft.Report.Components.StiComponent)FooterBand2).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)FooterBand2).Parent = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text87).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text87).Parent = FooterBand2;
			((Stimulsoft.Report.Components.StiComponent)Text84).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text84).Parent = FooterBand2;
			((Stimulsoft.Report.Components.StiComponent)Text85).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text85).Parent = FooterBand2;
			((Stimulsoft.Report.Components.StiComponent)Text86).Page = PorCuenta;
			((Stimulsoft.Report.Components.StiComponent)Text86).Parent = FooterBand2;
			// Event subscriptions use +=, so running this method twice on the same report makes
			// each handler fire twice per render. The Clear calls below keep the component trees
			// from doubling, but nothing here removes these handlers.
			GroupHeaderBand6.BeginRender += new System.EventHandler(GroupHeaderBand6__BeginRender);
			GroupHeaderBand5.BeginRender += new System.EventHandler(GroupHeaderBand5__BeginRender);
			GroupHeaderBand7.BeginRender += new System.EventHandler(GroupHeaderBand7__BeginRender);
			DataBand2.BeginRender += new System.EventHandler(DataBand2__BeginRender);
			GroupHeaderBand3.BeginRender += new System.EventHandler(GroupHeaderBand3__BeginRender);
			GroupHeaderBand1.BeginRender += new System.EventHandler(GroupHeaderBand1__BeginRender);
			Datasp_conAnalisisCtaCte.BeginRender += new System.EventHandler(Datasp_conAnalisisCtaCte__BeginRender);
			GroupHeaderBand4.BeginRender += new System.EventHandler(GroupHeaderBand4__BeginRender);
			GroupHeaderBand2.BeginRender += new System.EventHandler(GroupHeaderBand2__BeginRender);
			DataBand1.BeginRender += new System.EventHandler(DataBand1__BeginRender);
			// EndRender pairs with BeginRender on the same band. A handler that starts work in
			// BeginRender relies on this one to close it for each group or data pass.
			GroupHeaderBand6.EndRender += new System.EventHandler(GroupHeaderBand6__EndRender);
			GroupHeaderBand5.EndRender += new System.EventHandler(GroupHeaderBand5__EndRender);
			GroupHeaderBand7.EndRender += new System.EventHandler(GroupHeaderBand7__EndRender);
			DataBand2.EndRender += new System.EventHandler(DataBand2__EndRender);
			GroupHeaderBand3.EndRender += new System.EventHandler(GroupHeaderBand3__EndRender);
			GroupHeaderBand1.EndRender += new System.EventHandler(GroupHeaderBand1__EndRender);
			Datasp_conAnalisisCtaCte.EndRender += new System.EventHandler(Datasp_conAnalisisCtaCte__EndRender);
			GroupHeaderBand4.EndRender += new System.EventHandler(GroupHeaderBand4__EndRender);
			GroupHeaderBand2.EndRender += new System.EventHandler(GroupHeaderBand2__EndRender);
			DataBand1.EndRender += new System.EventHandler(DataBand1__EndRender);
			// Rendering handlers are hooked in a different band order than BeginRender above. That
			// does not matter, because each band raises only its own event as the engine reaches
			// it.
			GroupHeaderBand5.Rendering += new System.EventHandler(GroupHeaderBand5__Rendering);
			GroupHeaderBand6.Rendering += new System.EventHandler(GroupHeaderBand6__Rendering);
			GroupHeaderBand7.Rendering += new System.EventHandler(GroupHeaderBand7__Rendering);
			DataBand2.Rendering += new System.EventHandler(DataBand2__Rendering);
			GroupHeaderBand3.Rendering += new System.EventHandler(GroupHeaderBand3__Rendering);
			GroupHeaderBand1.Rendering += new System.EventHandler(GroupHeaderBand1__Rendering);
			Datasp_conAnalisisCtaCte.Rendering += new System.EventHandler(Datasp_conAnalisisCtaCte__Rendering);
			GroupHeaderBand4.Rendering += new System.EventHandler(GroupHeaderBand4__Rendering);
			GroupHeaderBand2.Rendering += new System.EventHandler(GroupHeaderBand2__Rendering);
			DataBand1.Rendering += new System.EventHandler(DataBand1__Rendering);
			// This EndRender belongs to the report, not to a band, so it fires once after all
			// three pages have rendered.
			EndRender += new System.EventHandler(InformeWordsToEnd__EndRender);
			// Lists the 40 aggregate objects used by the footer totals so the report can reach
			// them while rendering. A text box with two aggregates has two entries, for example
			// Text74_Sum1 and Text74_Sum2. A total added to or removed from a footer needs the
			// same change in this array.
			AggregateFunctions = new object[] { Text144_Sum, Text145_Sum, Text152_Sum1, Text152_Sum2, Text146_Sum1, Text146_Sum2, Text150_Sum, Text151_Sum, Text159_Sum, Text160_Sum, Text161_Sum1, Text161_Sum2, Text154_Sum, Text155_Sum, Text156_Sum1, Text156_Sum2, Text71_Sum, Text72_Sum, Text74_Sum1, Text74_Sum2, Text31_Sum, Text32_Sum, Text33_Sum1, Text33_Sum2, Text67_Sum, Text76_Sum, Text77_Sum, Text78_Sum1, Text78_Sum2, Text80_Sum, Text81_Sum, Text82_Sum1, Text82_Sum2, Text66_Sum, Text68_Sum1, Text68_Sum2, Text84_Sum, Text85_Sum, Text86_Sum1, Text86_Sum2 };
			#region PorAnalisis
			// Clear before AddRange means a repeat call replaces the page's band list instead of
			// appending a second copy of every band.
			PorAnalisis.Components.Clear();
			// Band order sets layout. Group headers nest in the order listed, outermost first, and
			// the group footers after the data band close in reverse order. Moving a band changes
			// which group a footer totals and where it prints.
			PorAnalisis.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { PageHeaderBand3, PageFooterBand3, GroupHeaderBand7, GroupHeaderBand5, GroupHeaderBand6, HeaderBand3, DataBand2, GroupFooterBand5, GroupFooterBand6, GroupFooterBand7, FooterBand3});
			PageHeaderBand3.Components.Clear();
			PageHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text27, Text35, Text101, Text102, Text103, Text104, Text109, Text110, Text111, Text112, Text113, Text114, Text115, Text116, Text117, Text118, Text119, Text120});
			PageFooterBand3.Components.Clear();
			PageFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text121, Text122});
			GroupHeaderBand7.Components.Clear();
			GroupHeaderBand7.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text157});
			GroupHeaderBand5.Components.Clear();
			GroupHeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text123});
			GroupHeaderBand6.Components.Clear();
			GroupHeaderBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text133});
			HeaderBand3.Components.Clear();
			HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text124, Text125, Text126, Text127, Text128, Text129, Text130, Text131, Text132});
			DataBand2.Components.Clear();
			// Data row cells. Their order in this list only sets drawing order; position on the
			// page comes from each component's own bounds.
			DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text134, Text135, Text136, Text137, Text138, Text139, Text140, Text141, Text142});
			GroupFooterBand5.Components.Clear();
			GroupFooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text143, Text144, Text145, Text146, Text147, Text148});
			GroupFooterBand6.Components.Clear();
			GroupFooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text149, Text150, Text151, Text152, Text162});
			GroupFooterBand7.Components.Clear();
			GroupFooterBand7.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text158, Text159, Text160, Text161, Text163});
			FooterBand3.Components.Clear();
			FooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text153, Text154, Text155, Text156});
			#endregion PorAnalisis
			#region PorUnidad
			PorUnidad.Components.Clear();
			// Same nesting rule as the first page. HeaderBand1 sits between the two group headers,
			// so the column headings print inside the outer group and above each inner group.
			// GroupFooterBand3 closes the inner group and GroupFooterBand1 the outer.
			PorUnidad.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { PageHeaderBand1, PageFooterBand1, GroupHeaderBand1, HeaderBand1, GroupHeaderBand3, Datasp_conAnalisisCtaCte, GroupFooterBand3, GroupFooterBand1, FooterBand1});
			PageHeaderBand1.Components.Clear();
			PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text98, Text1, Text4, Text5, Text6, Text7, Text22, Text23, Text36, Text37, Text73, Text99, Text100, Text105, Text106, Text107, Text108, Text2});
			PageFooterBand1.Components.Clear();
			PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text88, Text89});
			GroupHeaderBand1.Components.Clear();
			GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text26});
			HeaderBand1.Components.Clear();
			HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text11, Text10, Text12, Text13, Text9, Text14, Text15, Text20, Text24});
			GroupHeaderBand3.Components.Clear();
			GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text92});
			Datasp_conAnalisisCtaCte.Components.Clear();
			Datasp_conAnalisisCtaCte.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Datasp_conAnalisisCtaCte_fecha, Datasp_conAnalisisCtaCte_numero, Datasp_conAnalisisCtaCte_TipoComprobante, Datasp_conAnalisisCtaCte_glosa_linea, Datasp_conAnalisisCtaCte_debe, Datasp_conAnalisisCtaCte_haber, Text16, Text21, Text25});
			GroupFooterBand3.Components.Clear();
			GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text75, Text71, Text72, Text74, Text3, Text19});
			GroupFooterBand1.Components.Clear();
			GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text34, Text31, Text32, Text33});
			FooterBand1.Components.Clear();
			FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text79, Text76, Text77, Text78});
			#endregion PorUnidad
			#region PorCuenta
			PorCuenta.Components.Clear();
			// Same layout as the business unit page. GroupHeaderBand2 is the outer group and
			// GroupHeaderBand4 the inner one, with GroupFooterBand4 and GroupFooterBand2 closing
			// them in that order.
			PorCuenta.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { PageHeaderBand2, PageFooterBand2, GroupHeaderBand2, HeaderBand2, GroupHeaderBand4, DataBand1, GroupFooterBand4, GroupFooterBand2, FooterBand2});
			PageHeaderBand2.Components.Clear();
			PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text8, Text17, Text18, Text28, Text29, Text30, Text38, Text39, Text40, Text41, Text42, Text43, Text44, Text45, Text46, Text95, Text96, Text97});
			PageFooterBand2.Components.Clear();
			PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text90, Text91});
			GroupHeaderBand2.Components.Clear();
			GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text47});
			HeaderBand2.Components.Clear();
			HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text48, Text49, Text50, Text51, Text52, Text53, Text54, Text55, Text56, Text93});
			DataBand1.Components.Clear();
			DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text57, Text58, Text59, Text60, Text61, Text62, Text63, Text64, Text65, Text70, Text94});
			GroupFooterBand4.Components.Clear();
			GroupFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text83, Text80, Text81, Text82});
			GroupFooterBand2.Components.Clear();
			GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text69, Text66, Text67, Text68});
			FooterBand2.Components.Clear();
			FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] { Text87, Text84, Text85, Text86});
			#endregion PorCuenta
			Pages.Clear();
			// Page order is the order the report prints: by analysis code, then by business unit,
			// then by account. Clear runs first so that running this again does not duplicate
			// pages.
			Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] { PorAnalisis, PorUnidad, PorCuenta});

			{
			    // Column names must match the names the procedure returns, because values are
			    // bound by name. Each declared type must be one the returned value can be read as.
			    // sp_Registro_Sel fills the company details in the page headers.
			    Stimulsoft.Report.Dictionary.StiDataColumn[] columns = 
			    {
						    new Stimulsoft.Report.Dictionary.StiDataColumn("idcomuna", "idcomuna", "idcomuna", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("empresa", "empresa", "empresa", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("rutemp", "rutemp", "rutemp", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("digemp", "digemp", "digemp", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("diremp", "diremp", "diremp", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("regemp", "regemp", "regemp", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("ciudad", "ciudad", "ciudad", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("fonemp1", "fonemp1", "fonemp1", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("faxemp1", "faxemp1", "faxemp1", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("emaemp", "emaemp", "emaemp", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("giremp", "giremp", "giremp", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_postal", "codigo_postal", "codigo_postal", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_actividad", "codigo_actividad", "codigo_actividad", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_rep", "nombre_rep", "nombre_rep", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("rut_rep", "rut_rep", "rut_rep", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("dv_rep", "dv_rep", "dv_rep", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("giro", "giro", "giro", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("oficina_sii", "oficina_sii", "oficina_sii", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol", "fecha_resol", "fecha_resol", typeof(System.DateTime)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol", "numero_resol", "numero_resol", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("observaciones", "observaciones", "observaciones", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(System.String))
			    };
			    // Columns are added before the source goes into DataSources, so the dictionary
			    // never holds this source without its columns.
			    this.sp_Registro_Sel.Columns.AddRange(columns);
			    this.DataSources.Add(this.sp_Registro_Sel);
			    // debe and haber are decimal, so the group and report sums add without binary
			    // rounding. For example, 0.10 + 0.20 totals exactly 0.30.
			    this.sp_conAnalisisUnidad.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
						    new Stimulsoft.Report.Dictionary.StiDataColumn("TipoComprobante", "TipoComprobante", "TipoComprobante", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(System.Int64)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("NombreCuenta", "NombreCuenta", "NombreCuenta", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("clasificacion", "clasificacion", "clasificacion", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha", "fecha", "fecha", typeof(System.DateTime)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", typeof(decimal)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", typeof(decimal)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", typeof(System.Int64)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("vencimiento", "vencimiento", "vencimiento", typeof(System.DateTime)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("uni_negocio", "uni_negocio", "uni_negocio", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("UnidadNegocio", "UnidadNegocio", "UnidadNegocio", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("tipoAnalisis", "tipoAnalisis", "tipoAnalisis", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("analisis", "analisis", "analisis", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("codigoAnalisis", "codigoAnalisis", "codigoAnalisis", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("DescripAnalisis", "DescripAnalisis", "DescripAnalisis", typeof(System.String)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("tipoAnalisis1", "tipoAnalisis1", "tipoAnalisis1", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("tipoAnalisis2", "tipoAnalisis2", "tipoAnalisis2", typeof(System.Int32)),
						    new Stimulsoft.Report.Dictionary.StiDataColumn("DescripTipoAnalisis", "DescripTipoAnalisis", "DescripTipoAnalisis", typeof(System.String))});
			    // These parameters are sent to the procedure by name, including the @ prefix, so
			    // names must match the procedure's own. They form three ini/fin pairs, and both
			    // members of each pair are declared with the same type and size.
			    this.sp_conAnalisisUnidad.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
						    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 31, 0),
						    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 31, 0),
						    new Stimulsoft.Report.Dictionary.StiDataParameter("@uninegini", 8, 0),
						    new Stimulsoft.Report.Dictionary.StiDataParameter("@uninegfin", 8, 0),
						    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctaini", 22, 10),
						    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctafin", 22, 10)});
			    // The procedure source is added only after its columns and parameters are in
			    // place.
			    this.DataSources.Add(this.sp_conAnalisisUnidad);
			}

			// Makes the engine run the command as a procedure call with the parameters above,
			// rather than as query text.
			sp_conAnalisisUnidad.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
			// Registers the SQL connection under a single name, used as both name and alias. A
			// data source that refers to its database by name stops resolving if only this side is
			// renamed.
			this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPrixusAlremex", "ConexiónPrixusAlremex", "Integrated Security=False;Data Source=dbserver.example\\SQLEXPRESS;Initial Catalog=ContabilidadDemo;Persist Security Info=False",false));

			// Connecting fires when a data source opens its connection, during rendering, not
			// here. Each handler therefore runs after the whole object graph built in this method
			// is in place.
			this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
			// The business unit procedure gets its own Connecting handler, separate from the
			// company details source.
			this.sp_conAnalisisUnidad.Connecting += new System.EventHandler(this.Getsp_conAnalisisUnidad_SqlCommand);
		}

    }
}
