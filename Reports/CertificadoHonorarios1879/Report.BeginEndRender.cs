/*
 * Resets and then rebinds the text components of two group header bands in a Stimulsoft report,
 * with one begin handler and one end handler per band. In each begin handler, every listed TextN
 * component has the Init() method called on its matching TextN_Sum object, and its TextValue is
 * emptied. In each end handler, the same components are passed to SetText with a StiGetValue
 * delegate that points at the matching TextN_GetValue_End method of this report. The number inside
 * each name is the only link between a component, its _Sum object and its end method. For that
 * pairing to hold for a group, the begin handler of a band must run before its end handler.
 */
using System;



namespace Reports
{
	public partial class Report : Stimulsoft.Report.StiReport
	{
		/// <summary>
		/// Has the (object sender, EventArgs e) shape of a .NET event handler and uses neither
		/// argument. All of its work is on fields of this report. Each time it is raised, every
		/// listed component goes back to the same starting point, so raising it once per group
		/// starts every group from the same state. The end handler for this band binds exactly the
		/// same 78 components. When a component is added or removed, both lists must be changed
		/// together.
		/// </summary>
		public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
		{this.Text29_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text29).TextValue = "";
// Each pair repeats the Text29 pattern that opens the method: Init() on the _Sum field, then a
// cast to StiSimpleText so that TextValue can be written. This is a plain C# cast. A null field
// passes the cast and then throws NullReferenceException on the assignment. A field holding any
// other type throws InvalidCastException. Either exception skips every reset below it.
this.Text30_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text30).TextValue = "";
// Within one pair, Init() and the TextValue assignment act on two different objects, so their
// order inside the pair does not change the outcome in this code.
this.Text31_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text31).TextValue = "";
// Emptying TextValue here means that, when this handler returns, Text32 holds no text from the
// previous group. For example, if the first group left Text32 with a value, the second group
// starts with Text32 blank.
this.Text32_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text32).TextValue = "";
this.Text33_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text33).TextValue = "";
this.Text34_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text34).TextValue = "";
this.Text35_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text35).TextValue = "";
this.Text36_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text36).TextValue = "";
// The numbers jump from 36 to 41, and Text37 is reset further down. The set of components is the
// explicit list here, not a numeric range, so it cannot be rebuilt from a loop over consecutive
// numbers.
this.Text41_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text41).TextValue = "";
this.Text42_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text42).TextValue = "";
// Text44 follows Text42 and precedes Text47, so this stretch is also not a contiguous run of
// numbers.
this.Text44_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text44).TextValue = "";
this.Text47_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text47).TextValue = "";
this.Text48_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text48).TextValue = "";
this.Text49_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text49).TextValue = "";
this.Text50_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text50).TextValue = "";
this.Text51_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text51).TextValue = "";
this.Text52_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text52).TextValue = "";
this.Text53_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text53).TextValue = "";
this.Text54_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text54).TextValue = "";
// Text55 through Text63 continue one step at a time. Each _Sum object is reset independently, with
// no value carried from one to the next.
this.Text55_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text55).TextValue = "";
this.Text56_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text56).TextValue = "";
this.Text57_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text57).TextValue = "";
this.Text58_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text58).TextValue = "";
this.Text59_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text59).TextValue = "";
this.Text60_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text60).TextValue = "";
this.Text61_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text61).TextValue = "";
this.Text62_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text62).TextValue = "";
this.Text63_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text63).TextValue = "";
// After Text63 the list resumes at Text65 and runs up to Text71 before leaving numeric order.
this.Text65_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text65).TextValue = "";
this.Text66_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text66).TextValue = "";
this.Text67_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text67).TextValue = "";
this.Text68_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text68).TextValue = "";
this.Text69_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text69).TextValue = "";
this.Text70_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text70).TextValue = "";
this.Text71_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text71).TextValue = "";
// The next five pairs come in the order 87, 88, 85, 86, 37. Each pair touches only its own two
// members, so this order has no effect in the shown code.
this.Text87_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text87).TextValue = "";
this.Text88_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text88).TextValue = "";
this.Text85_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text85).TextValue = "";
this.Text86_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text86).TextValue = "";
// Text37 is reset here, well after its numeric neighbours Text36 and Text41. The end handler also
// binds it in a different position, which likewise does not matter.
this.Text37_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text37).TextValue = "";
this.Text91_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text91).TextValue = "";
this.Text92_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text92).TextValue = "";
this.Text93_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text93).TextValue = "";
this.Text94_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text94).TextValue = "";
this.Text95_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text95).TextValue = "";
this.Text96_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text96).TextValue = "";
this.Text97_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text97).TextValue = "";
this.Text98_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text98).TextValue = "";
this.Text99_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text99).TextValue = "";
// The run goes from Text99 straight to Text101 and continues in single steps to Text116. Any
// component not listed keeps whatever TextValue and _Sum state it already had.
this.Text101_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text101).TextValue = "";
this.Text102_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text102).TextValue = "";
this.Text103_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text103).TextValue = "";
this.Text104_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text104).TextValue = "";
this.Text105_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text105).TextValue = "";
this.Text106_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text106).TextValue = "";
this.Text107_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text107).TextValue = "";
this.Text108_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text108).TextValue = "";
this.Text109_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text109).TextValue = "";
this.Text110_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text110).TextValue = "";
this.Text111_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text111).TextValue = "";
this.Text112_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text112).TextValue = "";
this.Text113_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text113).TextValue = "";
this.Text114_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text114).TextValue = "";
this.Text115_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text115).TextValue = "";
this.Text116_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text116).TextValue = "";
// Text8 and Text19 to Text28 are reset near the end of this list. In the end handler they are
// bound near the start, right after Text117 and Text118, so the two lists do not need to mirror
// each other's order.
this.Text8_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text8).TextValue = "";
this.Text19_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text19).TextValue = "";
this.Text20_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text20).TextValue = "";
this.Text21_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text21).TextValue = "";
this.Text22_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text22).TextValue = "";
this.Text23_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text23).TextValue = "";
this.Text24_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text24).TextValue = "";
this.Text25_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text25).TextValue = "";
this.Text26_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text26).TextValue = "";
this.Text27_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text27).TextValue = "";
this.Text28_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text28).TextValue = "";
// Text117 and Text118 close the reset list. The end handler binds them second and third, right
// after Text29.
this.Text117_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text117).TextValue = "";
// This is the last statement that can throw in this handler. If any earlier cast or assignment
// fails, this reset is skipped along with all the others below the failing line.
this.Text118_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text118).TextValue = "";
		}
		/// <summary>
		/// The same reset pattern for the second group header band, limited to six components: 181,
		/// 182, 184, 185, 211 and 236. None of these numbers appear in the first band's lists, so
		/// resetting one band never changes the components of the other.
		/// </summary>
		public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
		{this.Text181_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text181).TextValue = "";
// As in the first band, Init() prepares Text182_Sum and the text is emptied before the group's
// rows are rendered.
this.Text182_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text182).TextValue = "";
this.Text184_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text184).TextValue = "";
// Text185 is followed by Text211 and then Text236. The numbering is not contiguous here either, so
// only these six are reset.
this.Text185_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text185).TextValue = "";
this.Text211_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text211).TextValue = "";
// Text236 is reset last here but bound second in the end handler. Because each call touches a
// different component, this reordering has no effect.
this.Text236_Sum.Init();
((Stimulsoft.Report.Components.StiSimpleText)this.Text236).TextValue = "";
		}
		/// <summary>
		/// Computes no values itself. Each SetText call receives a new StiGetValue delegate built
		/// from the same-numbered TextN_GetValue_End method on this instance; for example, Text29
		/// is bound to Text29_GetValue_End. This list covers the same 78 components reset by the
		/// begin handler, mostly in falling numeric order. If a number were mistyped, for example
		/// Text29 paired with Text30_GetValue_End, the code would still compile but would bind the
		/// wrong text, so each pairing must be checked by hand.
		/// </summary>
		public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
		{((Stimulsoft.Report.Components.StiSimpleText)this.Text29).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text29_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text118).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text118_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text117).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text117_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text28).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text28_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text27).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text27_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text26).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text26_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text25).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text25_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text24).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text24_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text23).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text23_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text22).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text22_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text21).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text21_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text20).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text20_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text19).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text19_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text8).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text8_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text116).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text116_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text115).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text115_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text114).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text114_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text113).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text113_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text112).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text112_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text111).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text111_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text110).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text110_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text109).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text109_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text108).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text108_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text107).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text107_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text106).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text106_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text105).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text105_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text104).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text104_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text103).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text103_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text102).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text102_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text101).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text101_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text99).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text99_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text98).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text98_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text97).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text97_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text96).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text96_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text95).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text95_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text94).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text94_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text93).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text93_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text92).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text92_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text91).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text91_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text37).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text37_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text86).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text86_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text85).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text85_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text88).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text88_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text87).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text87_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text71).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text71_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text70).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text70_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text69).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text69_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text68).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text68_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text67).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text67_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text66).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text66_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text65).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text65_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text63).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text63_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text62).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text62_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text61).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text61_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text60).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text60_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text59).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text59_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text58).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text58_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text57).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text57_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text56).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text56_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text55).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text55_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text54).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text54_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text53).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text53_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text52).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text52_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text51).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text51_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text50).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text50_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text49).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text49_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text48).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text48_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text47).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text47_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text44).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text44_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text42).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text42_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text41).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text41_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text36).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text36_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text35).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text35_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text34).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text34_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text33).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text33_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text32).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text32_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text31).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text31_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text30).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text30_GetValue_End));
		}
		/// <summary>
		/// Binds the second band's six components to their same-numbered _GetValue_End methods in
		/// the order 181, 236, 211, 185, 184, 182. These are the six components reset by its begin
		/// handler. As in the first band, a null field or a component that is not a StiSimpleText
		/// throws, and every binding after that point is skipped.
		/// </summary>
		public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
		{((Stimulsoft.Report.Components.StiSimpleText)this.Text181).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text181_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text236).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text236_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text211).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text211_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text185).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text185_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text184).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text184_GetValue_End));
((Stimulsoft.Report.Components.StiSimpleText)this.Text182).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text182_GetValue_End));
		}
	}
}
