/*
 * Keeps the debe and haber totals of a Stimulsoft report over the sp_conAnalisisCtaCte data, as
 * event handlers on its bands. For a band, the BeginRender handler calls Init on the aggregates
 * and empties their text boxes. The Rendering handler then passes the current row's debe or haber
 * to CalcItem, and the EndRender handler hands each text box an StiGetValue delegate so it gets
 * its value once the band is done. Some aggregates are fed by one band's Rendering handler but
 * bound in another band's EndRender, so which rows such a total covers depends on how those bands
 * are nested. In every CalcItem call here, a text box's Sum1 takes debe and its Sum2 takes haber.
 */
#region Using directives
using System;
using System.Windows.Forms;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
#endregion

namespace Reports
{
	public partial class Report : Stimulsoft.Report.StiReport
	{                
       
        /// <summary>
        /// Runs as DataBand3 starts and clears the four aggregates that DataBand3__Rendering feeds
        /// and DataBand3__EndRender reads. Calling Init here keeps a new pass of the band from
        /// starting with the total left by the previous pass.
        /// </summary>
        public void DataBand3__BeginRender(object sender, System.EventArgs e)
        {            
            // Each Init is paired with emptying its text box, so the box shows nothing until
            // EndRender sets its final value.
            this.Text230_Sum.Init();            
            ((StiSimpleText)(this.Text230)).TextValue = "";            
            this.Text231_Sum.Init();            
            ((StiSimpleText)(this.Text231)).TextValue = "";            
            // Text232 has two aggregates, Sum1 and Sum2, so both are reset and the same text box
            // is emptied after each one.
            this.Text232_Sum1.Init();            
            ((StiSimpleText)(this.Text232)).TextValue = "";            
            this.Text232_Sum2.Init();            
            ((StiSimpleText)(this.Text232)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Resets the four aggregates behind Text62, Text61 and Text60 when GroupHeaderBand4
        /// starts. GroupHeaderBand4__Rendering then feeds them, and GroupHeaderBand4__EndRender
        /// binds the texts.
        /// </summary>
        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e)
        {            
            // Text62 is fed by two aggregates, so both are cleared and its text is emptied once
            // for each.
            this.Text62_Sum1.Init();            
            ((StiSimpleText)(this.Text62)).TextValue = "";            
            this.Text62_Sum2.Init();            
            ((StiSimpleText)(this.Text62)).TextValue = "";            
            this.Text61_Sum.Init();            
            ((StiSimpleText)(this.Text61)).TextValue = "";            
            this.Text60_Sum.Init();            
            ((StiSimpleText)(this.Text60)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Starts a fresh total for GroupHeaderBand3. Text129_Sum, Text130_Sum and the Sum1/Sum2
        /// pair of Text131 go back to their initial state, and their boxes are blanked until
        /// GroupHeaderBand3__EndRender.
        /// </summary>
        public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text129_Sum.Init();            
            ((StiSimpleText)(this.Text129)).TextValue = "";            
            this.Text130_Sum.Init();            
            ((StiSimpleText)(this.Text130)).TextValue = "";            
            // Text131 uses both Sum1 and Sum2, so both must be reset; if only one were reset, that
            // half of the value would carry the previous band's rows.
            this.Text131_Sum1.Init();            
            ((StiSimpleText)(this.Text131)).TextValue = "";            
            this.Text131_Sum2.Init();            
            ((StiSimpleText)(this.Text131)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Resets the aggregates of DataBand2 as the band starts. DataBand2__Rendering then adds
        /// one debe or haber value per rendering, and DataBand2__EndRender binds Text67, Text68 and
        /// Text69.
        /// </summary>
        public void DataBand2__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text67_Sum.Init();            
            ((StiSimpleText)(this.Text67)).TextValue = "";            
            this.Text68_Sum.Init();            
            ((StiSimpleText)(this.Text68)).TextValue = "";            
            // Text69 takes two aggregates, debe into Sum1 and haber into Sum2, and both start over
            // here.
            this.Text69_Sum1.Init();            
            ((StiSimpleText)(this.Text69)).TextValue = "";            
            this.Text69_Sum2.Init();            
            ((StiSimpleText)(this.Text69)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Clears Text53_Sum, Text54_Sum and the two Text55 aggregates and blanks the three boxes
        /// as GroupHeaderBand2 begins. GroupHeaderBand2__EndRender later binds the same three
        /// texts.
        /// </summary>
        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text53_Sum.Init();            
            ((StiSimpleText)(this.Text53)).TextValue = "";            
            this.Text54_Sum.Init();            
            ((StiSimpleText)(this.Text54)).TextValue = "";            
            this.Text55_Sum1.Init();            
            ((StiSimpleText)(this.Text55)).TextValue = "";            
            this.Text55_Sum2.Init();            
            ((StiSimpleText)(this.Text55)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Resets Text31_Sum, Text32_Sum and the pair behind Text33 at the start of
        /// GroupHeaderBand1, so its totals cover only this pass. GroupHeaderBand1__EndRender binds
        /// them.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text31_Sum.Init();            
            ((StiSimpleText)(this.Text31)).TextValue = "";            
            this.Text32_Sum.Init();            
            ((StiSimpleText)(this.Text32)).TextValue = "";            
            this.Text33_Sum1.Init();            
            ((StiSimpleText)(this.Text33)).TextValue = "";            
            this.Text33_Sum2.Init();            
            ((StiSimpleText)(this.Text33)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Clears the aggregates of the band named Datasp_conAnalisisCtaCte and blanks Text71,
        /// Text72 and Text74. Datasp_conAnalisisCtaCte__EndRender later binds these texts.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text71_Sum.Init();            
            ((StiSimpleText)(this.Text71)).TextValue = "";            
            this.Text72_Sum.Init();            
            ((StiSimpleText)(this.Text72)).TextValue = "";            
            // Text74 is fed by Sum1 and Sum2, so both are reset together to keep the pair in step.
            this.Text74_Sum1.Init();            
            ((StiSimpleText)(this.Text74)).TextValue = "";            
            this.Text74_Sum2.Init();            
            ((StiSimpleText)(this.Text74)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Resets the aggregates for Text278, Text279 and Text280 when GroupHeaderBand23 starts,
        /// matching the texts bound in GroupHeaderBand23__EndRender.
        /// </summary>
        public void GroupHeaderBand23__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text278_Sum.Init();            
            ((StiSimpleText)(this.Text278)).TextValue = "";            
            this.Text279_Sum.Init();            
            ((StiSimpleText)(this.Text279)).TextValue = "";            
            this.Text280_Sum1.Init();            
            ((StiSimpleText)(this.Text280)).TextValue = "";            
            this.Text280_Sum2.Init();            
            ((StiSimpleText)(this.Text280)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Resets the aggregates for Text282, Text283 and both halves of Text284 at the start of
        /// GroupHeaderBand22. GroupHeaderBand22__EndRender binds those three texts.
        /// </summary>
        public void GroupHeaderBand22__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text282_Sum.Init();            
            ((StiSimpleText)(this.Text282)).TextValue = "";            
            this.Text283_Sum.Init();            
            ((StiSimpleText)(this.Text283)).TextValue = "";            
            this.Text284_Sum1.Init();            
            ((StiSimpleText)(this.Text284)).TextValue = "";            
            this.Text284_Sum2.Init();            
            ((StiSimpleText)(this.Text284)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Starts GroupHeaderBand26 with empty aggregates for Text292, Text293 and the Text294
        /// pair. Its boxes stay blank until GroupHeaderBand26__EndRender.
        /// </summary>
        public void GroupHeaderBand26__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text292_Sum.Init();            
            ((StiSimpleText)(this.Text292)).TextValue = "";            
            this.Text293_Sum.Init();            
            ((StiSimpleText)(this.Text293)).TextValue = "";            
            this.Text294_Sum1.Init();            
            ((StiSimpleText)(this.Text294)).TextValue = "";            
            this.Text294_Sum2.Init();            
            ((StiSimpleText)(this.Text294)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Resets the aggregates for Text286, Text287 and the pair of Text288 as DataBand4 begins,
        /// and blanks their boxes for DataBand4__EndRender to fill.
        /// </summary>
        public void DataBand4__BeginRender(object sender, System.EventArgs e)
        {            
            this.Text286_Sum.Init();            
            ((StiSimpleText)(this.Text286)).TextValue = "";            
            this.Text287_Sum.Init();            
            ((StiSimpleText)(this.Text287)).TextValue = "";            
            this.Text288_Sum1.Init();            
            ((StiSimpleText)(this.Text288)).TextValue = "";            
            this.Text288_Sum2.Init();            
            ((StiSimpleText)(this.Text288)).TextValue = "";            
            
        }
        
        /// <summary>
        /// Runs when GroupHeaderBand20 ends and gives three text boxes a value delegate each.
        /// Text117 is fed in GroupHeaderBand20__Rendering. Text118 and Text119 are fed in
        /// GroupHeaderBand18__Rendering, so their totals include what that other band passed to
        /// CalcItem up to this point.
        /// </summary>
        public void GroupHeaderBand20__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text118)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text118_GetValue_End));            
            ((StiSimpleText)(this.Text119)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text119_GetValue_End));            
            ((StiSimpleText)(this.Text117)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text117_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text170, Text180 and Text179 when GroupHeaderBand18 ends.
        /// GroupHeaderBand18__Rendering feeds all three: Text170 from debe, Text179 from haber and
        /// Text180 from both.
        /// </summary>
        public void GroupHeaderBand18__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text170)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text170_GetValue_End));            
            ((StiSimpleText)(this.Text180)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text180_GetValue_End));            
            ((StiSimpleText)(this.Text179)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text179_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text125, Text127 and Text126 at the end of GroupHeaderBand17. Only Text127 is fed
        /// by this band's Rendering handler; Text125 and Text126 get debe and haber in
        /// GroupHeaderBand20__Rendering.
        /// </summary>
        public void GroupHeaderBand17__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text125)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text125_GetValue_End));            
            ((StiSimpleText)(this.Text127)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text127_GetValue_End));            
            ((StiSimpleText)(this.Text126)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text126_GetValue_End));            
            
        }
        
        /// <summary>
        /// At the end of DataBand5, binds the three texts whose aggregates DataBand5__Rendering
        /// fed: Text140 from debe, Text141 from haber, and Text150 from its debe/haber pair.
        /// </summary>
        public void DataBand5__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text140)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text140_GetValue_End));            
            ((StiSimpleText)(this.Text150)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text150_GetValue_End));            
            ((StiSimpleText)(this.Text141)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text141_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text160, Text176 and Text161 when GroupHeaderBand10 ends, after
        /// GroupHeaderBand10__Rendering has fed their aggregates. Text221 and Text222 are fed by
        /// that same handler but bound in GroupHeaderBand14__EndRender.
        /// </summary>
        public void GroupHeaderBand10__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text160)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text160_GetValue_End));            
            ((StiSimpleText)(this.Text176)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text176_GetValue_End));            
            ((StiSimpleText)(this.Text161)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text161_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text164, Text177 and Text165 at the end of GroupHeaderBand9. The same Rendering
        /// handler also feeds Text226 and Text227, which GroupHeaderBand13__EndRender binds.
        /// </summary>
        public void GroupHeaderBand9__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text164)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text164_GetValue_End));            
            ((StiSimpleText)(this.Text177)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text177_GetValue_End));            
            ((StiSimpleText)(this.Text165)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text165_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text168, Text178 and Text169 once DataBand1 ends; each of their aggregates
        /// receives one value per call of DataBand1__Rendering.
        /// </summary>
        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text168)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text168_GetValue_End));            
            ((StiSimpleText)(this.Text178)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text178_GetValue_End));            
            ((StiSimpleText)(this.Text169)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text169_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds three texts at the end of GroupHeaderBand14. Text223 is fed by this band's
        /// Rendering handler, while Text221 and Text222 are fed in GroupHeaderBand10__Rendering and
        /// only read here.
        /// </summary>
        public void GroupHeaderBand14__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text221)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text221_GetValue_End));            
            ((StiSimpleText)(this.Text223)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text223_GetValue_End));            
            ((StiSimpleText)(this.Text222)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text222_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text226, Text228 and Text227 at the end of GroupHeaderBand13. Text228's pair comes
        /// from GroupHeaderBand13__Rendering, and Text226 and Text227 come from
        /// GroupHeaderBand9__Rendering.
        /// </summary>
        public void GroupHeaderBand13__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text226)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text226_GetValue_End));            
            ((StiSimpleText)(this.Text228)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text228_GetValue_End));            
            ((StiSimpleText)(this.Text227)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text227_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text321, Text324 and Text322 at the end of GroupHeaderBand21;
        /// GroupHeaderBand21__Rendering feeds all four of their aggregates.
        /// </summary>
        public void GroupHeaderBand21__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text321)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text321_GetValue_End));            
            ((StiSimpleText)(this.Text324)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text324_GetValue_End));            
            ((StiSimpleText)(this.Text322)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text322_GetValue_End));            
            
        }
        
        /// <summary>
        /// Completes the cycle DataBand3__BeginRender started. After the band's last Rendering
        /// call, each emptied box gets a delegate that produces its value from the finished
        /// aggregates.
        /// </summary>
        public void DataBand3__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text230)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text230_GetValue_End));            
            ((StiSimpleText)(this.Text232)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text232_GetValue_End));            
            ((StiSimpleText)(this.Text231)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text231_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text62, Text60 and Text61 when GroupHeaderBand4 ends; their aggregates were reset
        /// in GroupHeaderBand4__BeginRender and fed in GroupHeaderBand4__Rendering.
        /// </summary>
        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text62)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text62_GetValue_End));            
            ((StiSimpleText)(this.Text60)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text60_GetValue_End));            
            ((StiSimpleText)(this.Text61)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text61_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text129, Text131 and Text130 at the end of GroupHeaderBand3, closing the Init,
        /// CalcItem and SetText sequence for that band.
        /// </summary>
        public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text129)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text129_GetValue_End));            
            ((StiSimpleText)(this.Text131)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text131_GetValue_End));            
            ((StiSimpleText)(this.Text130)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text130_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text67, Text69 and Text68 at the end of DataBand2. Binding here rather than at
        /// BeginRender lets the delegates see every value passed to CalcItem during the band.
        /// </summary>
        public void DataBand2__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text67)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text67_GetValue_End));            
            ((StiSimpleText)(this.Text69)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text69_GetValue_End));            
            ((StiSimpleText)(this.Text68)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text68_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text53, Text55 and Text54 when GroupHeaderBand2 ends; these are the boxes
        /// GroupHeaderBand2__BeginRender emptied.
        /// </summary>
        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text53)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text53_GetValue_End));            
            ((StiSimpleText)(this.Text55)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text55_GetValue_End));            
            ((StiSimpleText)(this.Text54)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text54_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text31, Text33 and Text32 when GroupHeaderBand1 ends, matching the aggregates
        /// reset in GroupHeaderBand1__BeginRender.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text31)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text31_GetValue_End));            
            ((StiSimpleText)(this.Text33)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text33_GetValue_End));            
            ((StiSimpleText)(this.Text32)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text32_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text71, Text74 and Text72 when the band named Datasp_conAnalisisCtaCte ends, after
        /// its BeginRender handler cleared them.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text71)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text71_GetValue_End));            
            ((StiSimpleText)(this.Text74)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text74_GetValue_End));            
            ((StiSimpleText)(this.Text72)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text72_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text278, Text280 and Text279 at the end of GroupHeaderBand23, the texts whose
        /// aggregates GroupHeaderBand23__BeginRender reset.
        /// </summary>
        public void GroupHeaderBand23__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text278)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text278_GetValue_End));            
            ((StiSimpleText)(this.Text280)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text280_GetValue_End));            
            ((StiSimpleText)(this.Text279)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text279_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text282, Text284 and Text283 at the end of GroupHeaderBand22, pairing with the
        /// resets in GroupHeaderBand22__BeginRender.
        /// </summary>
        public void GroupHeaderBand22__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text282)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text282_GetValue_End));            
            ((StiSimpleText)(this.Text284)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text284_GetValue_End));            
            ((StiSimpleText)(this.Text283)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text283_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text292, Text294 and Text293 at the end of GroupHeaderBand26, after
        /// GroupHeaderBand26__BeginRender cleared their aggregates.
        /// </summary>
        public void GroupHeaderBand26__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text292)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text292_GetValue_End));            
            ((StiSimpleText)(this.Text294)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text294_GetValue_End));            
            ((StiSimpleText)(this.Text293)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text293_GetValue_End));            
            
        }
        
        /// <summary>
        /// Binds Text286, Text288 and Text287 at the end of DataBand4, closing what
        /// DataBand4__BeginRender opened.
        /// </summary>
        public void DataBand4__EndRender(object sender, System.EventArgs e)
        {            
            ((StiSimpleText)(this.Text286)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text286_GetValue_End));            
            ((StiSimpleText)(this.Text288)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text288_GetValue_End));            
            ((StiSimpleText)(this.Text287)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text287_GetValue_End));            
            
        }
        
        /// <summary>
        /// Runs each time GroupHeaderBand18 renders, passing the current sp_conAnalisisCtaCte row's
        /// values to six aggregates. So if the band renders three times before an EndRender reads
        /// them, each aggregate gets three CalcItem calls.
        /// </summary>
        public void GroupHeaderBand18__Rendering(object sender, System.EventArgs e)
        {            
            // Text118_Sum takes haber while Text119_Sum takes debe; both are read by
            // GroupHeaderBand20__EndRender, not by this band's EndRender.
            this.Text118_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text119_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text170_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text179_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            // Text180 has two aggregates fed from the same row. For example, a row with debe 100
            // and haber 40 passes 100 to Sum1 and 40 to Sum2.
            this.Text180_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text180_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of GroupHeaderBand20, feeds Text117's debe/haber pair for this band's
        /// own EndRender. It also feeds Text125_Sum and Text126_Sum, which
        /// GroupHeaderBand17__EndRender reads.
        /// </summary>
        public void GroupHeaderBand20__Rendering(object sender, System.EventArgs e)
        {            
            this.Text117_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text117_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            // These two aggregates are bound in GroupHeaderBand17__EndRender, so moving them to
            // another handler changes which band's rows they count.
            this.Text125_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text126_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of GroupHeaderBand17, adds the current row's debe to Text127_Sum1 and
        /// its haber to Text127_Sum2; GroupHeaderBand17__EndRender reads both.
        /// </summary>
        public void GroupHeaderBand17__Rendering(object sender, System.EventArgs e)
        {            
            this.Text127_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text127_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of DataBand5, feeds debe to Text140_Sum and haber to Text141_Sum, and
        /// both values to the pair behind Text150.
        /// </summary>
        public void DataBand5__Rendering(object sender, System.EventArgs e)
        {            
            this.Text140_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text141_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text150_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text150_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// Runs for each rendering of GroupHeaderBand10 and feeds two groups of aggregates.
        /// Text160, Text161 and Text176 are bound by this band's EndRender, and Text221 and Text222
        /// by GroupHeaderBand14__EndRender.
        /// </summary>
        public void GroupHeaderBand10__Rendering(object sender, System.EventArgs e)
        {            
            this.Text160_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text161_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text176_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text176_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            // Text221 takes debe and Text222 takes haber; their values come out only when
            // GroupHeaderBand14 ends.
            this.Text221_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text222_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// Runs for each rendering of GroupHeaderBand9. The first four calls serve this band's
        /// EndRender; the last two feed Text226 and Text227 for GroupHeaderBand13__EndRender.
        /// </summary>
        public void GroupHeaderBand9__Rendering(object sender, System.EventArgs e)
        {            
            this.Text164_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text165_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text177_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text177_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            // Text226 collects debe and Text227 haber, read later in GroupHeaderBand13__EndRender.
            this.Text226_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text227_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of DataBand1, adds debe to Text168_Sum and haber to Text169_Sum, and
        /// both to Text178's pair, for DataBand1__EndRender.
        /// </summary>
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {            
            this.Text168_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text169_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text178_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text178_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of GroupHeaderBand14, feeds only the Text223 pair. Text221 and
        /// Text222, bound in the same EndRender, are fed from GroupHeaderBand10 instead.
        /// </summary>
        public void GroupHeaderBand14__Rendering(object sender, System.EventArgs e)
        {            
            this.Text223_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text223_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of GroupHeaderBand13, feeds only the Text228 pair; Text226 and Text227
        /// get their values in GroupHeaderBand9__Rendering.
        /// </summary>
        public void GroupHeaderBand13__Rendering(object sender, System.EventArgs e)
        {            
            this.Text228_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text228_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of GroupHeaderBand21, adds debe to Text321_Sum and haber to
        /// Text322_Sum, and both to Text324's pair.
        /// </summary>
        public void GroupHeaderBand21__Rendering(object sender, System.EventArgs e)
        {            
            this.Text321_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text322_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text324_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text324_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// Feeds the four aggregates that DataBand3__BeginRender reset, one value each per
        /// rendering of DataBand3, until DataBand3__EndRender binds the texts.
        /// </summary>
        public void DataBand3__Rendering(object sender, System.EventArgs e)
        {            
            this.Text230_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text231_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text232_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text232_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of GroupHeaderBand4, feeds the Text62 pair plus Text61 and Text60.
        /// </summary>
        public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
        {            
            this.Text62_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text62_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            // Here haber goes to Text61 and debe to Text60. Because each text reads its own
            // aggregate, the order of these calls does not change the results.
            this.Text61_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text60_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            
        }
        
        /// <summary>
        /// On each rendering of GroupHeaderBand3, adds debe to Text129_Sum and haber to
        /// Text130_Sum, and both to Text131's pair.
        /// </summary>
        public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
        {            
            this.Text129_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text130_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text131_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text131_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
        
        /// <summary>
        /// On each rendering of DataBand2, adds debe to Text67_Sum and haber to Text68_Sum, and
        /// both to the pair behind Text69, before DataBand2__EndRender binds them.
        /// </summary>
        public void DataBand2__Rendering(object sender, System.EventArgs e)
        {            
            this.Text67_Sum.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text68_Sum.CalcItem(sp_conAnalisisCtaCte.haber);            
            this.Text69_Sum1.CalcItem(sp_conAnalisisCtaCte.debe);            
            this.Text69_Sum2.CalcItem(sp_conAnalisisCtaCte.haber);            
            
        }
    }
}
