using System.Windows.Forms;
using Microsoft.VisualBasic;


namespace DravaVia
{
    public partial class Form1 : Form
    {
        #region Variables
        double Ce, Ccont, Continu1;
        double S2p;
        #endregion

          #region Méthodes
        /// <summary>
        /// Sets the wind pressure factors for the load case Ccdo[Ncc] and passes each face to
        /// SRmacroChargesVent. That routine takes no arguments and reads Ce, Ci, Qisi, TypCC and
        /// Continu1 from the fields at the moment of the call, so all of them must be set before
        /// each call. Any value left unchanged carries over from the previous call. The branch is
        /// chosen by exact string match, and an unmatched label sends no load at all.
        /// </summary>
        private void SRmacro4vents2p()
        {
            //##
            if (Ccdo[Ncc] == "VG.ouv.") //vent sur pos
            {
                //pignon au vent avec ouv
                Continu1 = 1;
                // TypCC 8 with Continu1 = 1 is the setting used for the wall and gable faces.
                // Every branch sets this pair again before its wall calls, because an earlier roof
                // call may have left 10 and Ccont in place.
                TypCC = 8;

                //#P08 avec ouverture VG sans pignon au vent
                Ce = 0.8; Ci = 0.50; Qisi = 1; SRmacroChargesVent(); //P08 côté opposé au vent

                // Roof slopes switch to TypCC 10 and take Continu1 from Ccont. Every roof group
                // re-assigns both fields, so roof calls never inherit the wall setting.
                Continu1 = Ccont;
                TypCC = 10;
                // On the roof slopes, Ce is only the sign times S2p. With S2p = 0.4 the pressure
                // faces get Ce = 0.4 and the suction faces get Ce = -0.4, while Ci stays the same
                // for the whole group. Each slope index gets one positive and one negative call.
                Ce = 1 * S2p; Ci = -0.50; Qisi = 3; SRmacroChargesVent(); //#A08
                Ce = 1 * S2p; Ci = -0.50; Qisi = 5; SRmacroChargesVent(); //#A08
                Ce = -1 * S2p; Ci = -0.50; Qisi = 4; SRmacroChargesVent(); //V11
                Ce = -1 * S2p; Ci = -0.50; Qisi = 6; SRmacroChargesVent(); //V11

                // This block runs only when Macro[55] is exactly 1. It loads Qisi 7 and 8 with a
                // fixed Ce of magnitude 1 that is not scaled by S2p.
                if (Macro[55] == 1) //si LV, seulement
                {
                    // Continu1 and TypCC already hold these values here. They are set again so
                    // that the block does not depend on the lines above it.
                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = -1; Ci = -0.5; Qisi = 7; SRmacroChargesVent(); 
                    Ce = -1; Ci = -0.5; Qisi = 8; SRmacroChargesVent();

                }
            }
            //##
            else if (Ccdo[Ncc] == "VD.ouv.") //vent sur pos
            {
                //#P08 avec ouverture avec pignon au vent  
                //pignon au vent avec ouv

               Continu1 = 1;
               // The right-wind opening case mirrors the left-wind one. Ce and Ci are negative on
               // face 1, and the roof indices swap roles: 4 and 6 take +S2p, 3 and 5 take -S2p,
               // all with Ci = 0.8.
               TypCC = 8;
               
               //#P08
               Ce = -0.5; Ci = -0.8; Qisi = 1; SRmacroChargesVent(); //P08 côté sous le vent

               Continu1 = Ccont;
               TypCC = 10;
               //en valeur absolue
               Ce = 1 * S2p; Ci = 0.8; Qisi = 4; SRmacroChargesVent(); //#A08
               Ce = 1 * S2p; Ci = 0.8; Qisi = 6; SRmacroChargesVent(); //#A08
               Ce = -1 * S2p; Ci = 0.8; Qisi = 3; SRmacroChargesVent(); //V11
               Ce = -1 * S2p; Ci = 0.8; Qisi = 5; SRmacroChargesVent(); //V11

                // Same Macro[55] gate as in the left-wind opening case, but both Ce and Ci are
                // positive here.
                if (Macro[55] == 1) //si LV, seulement
                {
                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1; Ci = 0.8; Qisi = 7; SRmacroChargesVent();
                    Ce = 1; Ci = 0.8; Qisi = 8; SRmacroChargesVent();
                }
            }
            //##
            else if (Ccdo[Ncc] == "VG.depr") //vent sur pos
            {
                //pignon au vent sans ouv

                if (Macro[7] == 0 && Macro[40] == 0)//pan MD et MG sans ouverture
                {
                    // When Macro[7] and Macro[40] are both 0, there are two wall faces (1 and 2)
                    // and the roof uses indices 3 to 6. Both flags must be exactly 0 or 1 to match
                    // one of the four blocks. Any other value matches none, and no load is sent.
                    Continu1 = 1;
                    TypCC = 8;

                    //#P08 sans ouverture VG sans pignon au vent
                    Ce = 0.8; Ci = 0.3; Qisi = 1; SRmacroChargesVent(); //P08 côté opposé au vent A et exté|||rieur sur AP
                    // Face 2 gets the opposite sign of Ci from face 1 while keeping a positive Ce.
                    Ce = 0.5; Ci = -0.3; Qisi = 2; SRmacroChargesVent(); //côté MG

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 3; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 5; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 4; SRmacroChargesVent();// V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 6; SRmacroChargesVent(); //V11 PAN MD
                    // Here both extra blocks can run. If Macro[55] and Macro[50] are both 1, Qisi
                    // 7 and 8 are sent twice: first with TypCC 10 and Ce = -1, then with TypCC 8
                    // and Ce = 0.8.
                    if (Macro[55] == 1) //si LV, seulement
                    {
                        Continu1 = Ccont;
                        TypCC = 10;
                        Ce = -1; Ci = -0.5; Qisi = 7; SRmacroChargesVent();
                        Ce = -1; Ci = -0.5; Qisi = 8; SRmacroChargesVent();
                    }

                    // This block runs only when Macro[50] is 1. It switches back to the wall
                    // setting, because the roof calls just before it left TypCC at 10 and Continu1
                    // at Ccont.
                    if (Macro[50] == 1)
                    {
                        //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = 0.8; Ci = 0.5; Qisi = 7; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14+C11
     
                        // Ce = 0.8 and Ci = 0.5 carry over from the line above, so Qisi 8 gets the
                        // same factors as Qisi 7. Changing Ce or Ci between these two calls would
                        // split them.
                        Qisi = 8; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14+C11
     
                    }
                    // Each flag combination ends with a return. The blocks below test different
                    // combinations, so only one block runs per call.
                    return;
                }
	            
	            // When Macro[40] is 1, the wall faces are doubled to 1 to 4, which shifts the roof
	            // to indices 5 to 8 and the Macro[50] faces to 11 and 12. Some comments in this
	            // block repeat those of the case above and do not match the indices.
	            if (Macro[7]== 0 && Macro[40] == 1)//pan MD et MG sans ouverture
                {

                    Continu1 = 1;
                    TypCC = 8;
	                
                    Ce = 0.8; Ci = 0.3; Qisi = 1; SRmacroChargesVent(); //P08 côté opposé au vent A et exté|||rieur sur AP
                    Ce = 0.8; Ci = 0.3; Qisi = 3; SRmacroChargesVent(); //P08 côté opposé au vent A et exté|||rieur sur AP
                    Ce = 0.5; Ci = -0.3; Qisi = 2; SRmacroChargesVent(); //côté gauche du pignon
                    Ce = 0.5; Ci = -0.3; Qisi = 4; SRmacroChargesVent(); //côté droit du pignon

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 5; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 7; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 6; SRmacroChargesVent();// V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 8; SRmacroChargesVent(); //V11 PAN MD

	                if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = 0.8; Ci = 0.5; Qisi = 11; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                        Qisi = 12; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                      
                    }
                    return;
                }

                // When Macro[7] is 1, the roof has eight indices instead of four: 4, 5, 8 and 10
                // take +S2p, and 6, 7, 9 and 11 take -S2p. The Macro[50] faces then move to 12 and
                // 13. Macro[55] is not tested in this combination.
                if (Macro[7]== 1 && Macro[40] == 0)//pan MD et MG sans ouverture
                {

                    Continu1 = 1;
                    TypCC = 8;
	                 
                    Ce = 0.8; Ci = 0.3; Qisi = 1; SRmacroChargesVent(); //P08 côté opposé au vent A et exté|||rieur sur AP
                    Ce = 0.5; Ci = -0.3; Qisi = 2; SRmacroChargesVent(); //côté gauche du pignon

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 4; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 5; SRmacroChargesVent(); //#A08 pan MD
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 8; SRmacroChargesVent(); //#A08 toiture en surpression sur le zd
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 10; SRmacroChargesVent(); //#A08 toiture en surpression sur le za
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 6; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 7; SRmacroChargesVent(); //V11 PAN MG en dépression sur zd
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 9; SRmacroChargesVent(); //V11 PAN MG en dépression sur za 
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 11; SRmacroChargesVent(); //V11 PAN MD

                    if (Macro[50] == 1)
                    {
                        //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = 0.8; Ci = 0.5; Qisi = 12; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                        Qisi = 13; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                     
                    }                    
                    return;
                }
                // With both flags at 1, the walls use 1, 2, 4 and 5, and the roof uses 7 to 12
                // plus 17 and 18. Indices 3, 6 and 13 to 16 are not loaded here. The Macro[50]
                // faces are 19 and 20.
                if (Macro[7] == 1 && Macro[40] == 1)//surpression vent sous le pignon et jpignon longitudinal
                {
                    Continu1 = 1;
                    TypCC = 8;
	            
                    //#P08
                    Ce = 0.8; Ci = 0.3; Qisi = 1; SRmacroChargesVent(); //P08 côté opposé au vent A et extérieur sur AP
                    Ce = 0.8; Ci = 0.3; Qisi = 4; SRmacroChargesVent(); //P08 côté opposé au vent A et extérieur sur AP
                    Ce = 0.5; Ci = -0.3; Qisi = 2; SRmacroChargesVent(); //côté gauche du pignon
                    Ce = 0.5; Ci = -0.3; Qisi = 5; SRmacroChargesVent(); //côté droit du pignon

                    Continu1 = Ccont;
                    TypCC = 10;
                    // Pairs 9/10, 7/8, 17/18 and 11/12 each get +S2p on the first index and -S2p
                    // on the second. The trailing comments on these lines do not follow that
                    // pairing.
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 9; SRmacroChargesVent(); //#A08 toiture en surpression sur le zd
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 7; SRmacroChargesVent(); //V11 PAN MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 17; SRmacroChargesVent(); //#A08 toiture en surpression sur le zd
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 11; SRmacroChargesVent(); //V11 PAN MD
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 10; SRmacroChargesVent(); //#A08 toiture en surpression sur le zd
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 8; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 18; SRmacroChargesVent(); //V11 PAN MG en dépression sur zd
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 12; SRmacroChargesVent(); //V11 PAN MD
	                
                    if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = 0.8; Ci = 0.5; Qisi = 19; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                        Qisi = 20; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                 
                    }
                    return;
                }


            }
            //##
            else if (Ccdo[Ncc] == "VG.surp") //vent sur pos
            {
	            
	            // The overpressure case uses the same face layout as the left-wind suction case,
	            // but Ci changes sign: -0.3 on the windward face and +0.3 on the roof.
	            if (Macro[7]==0 && Macro[40] == 0)
                {
                    Continu1 = 1;
                    TypCC = 8;
	            
                    Ce = 0.8; Ci = -0.3; Qisi = 1; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    // Ce and Ci have opposite signs on faces 1 and 2, as in the suction case, but
                    // each Ci is reversed.
                    Ce = 0.5; Ci = 0.3; Qisi = 2; SRmacroChargesVent(); //côté MG sur Ap	                

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 3; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 5; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 4; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 6; SRmacroChargesVent(); //V11 PAN MD
                    if (Macro[55] == 1)
                    {
                        Continu1 = Ccont;
                        TypCC = 10;
                        Ce = -1; Ci = -0.5; Qisi = 7; SRmacroChargesVent();
                        Ce = -1; Ci = -0.5; Qisi = 8; SRmacroChargesVent();
                    }

                    if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        // The Macro[50] faces keep Ce = 0.8 and Ci = 0.5 in both the suction and
                        // the overpressure left-wind cases. Only the face indices depend on the
                        // flags.
                        Ce = 0.8; Ci = 0.5; Qisi = 7; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14+C11
                        Qisi = 8; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14+C11
                      
                    }
                    return;
                }
	            
	            // Face indices here match the left-wind suction case with Macro[40] = 1. Only the
	            // Ci signs differ.
	            if (Macro[7]==0 && Macro[40] == 1)
                {
                    Continu1 = 1;
                    TypCC = 8;
	            
                    Ce = 0.8; Ci = -0.3; Qisi = 1; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    Ce = 0.8; Ci = -0.3; Qisi = 3; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    Ce = 0.5; Ci = 0.3; Qisi = 2; SRmacroChargesVent(); //côté MG sur Ap	                
                    Ce = 0.5; Ci = 0.3; Qisi = 4; SRmacroChargesVent(); //côté MG sur Ap	
                
                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 5; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 7; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 6; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 8; SRmacroChargesVent(); //V11 PAN MD

                    if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = 0.8; Ci = 0.5; Qisi = 11; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                        Qisi = 12; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                 
                    }
	                
                    return;
                }
	            
	            // Uses the same eight-index roof layout as the suction case with Macro[7] = 1.
	            // Macro[55] is not tested here either.
	            if (Macro[7]==1 && Macro[40]==0)
                {
                    Continu1 = 1;
                    TypCC = 8;
                                
                    Ce = 0.8; Ci = -0.3; Qisi = 1; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    Ce = 0.5; Ci = 0.3; Qisi = 2; SRmacroChargesVent(); //côté MG sur Ap	                

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 4; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 5; SRmacroChargesVent(); //#A08 pan MD
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 8; SRmacroChargesVent(); //#A08 toiture en surpression sur le zd
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 10; SRmacroChargesVent(); //#A08 toiture en surpression sur le za
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 6; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 7; SRmacroChargesVent(); //V11 PAN MG en dépression sur zd
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 9; SRmacroChargesVent(); //V11 PAN MG en dépression sur za 
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 11; SRmacroChargesVent(); //V11 PAN MD

                    if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = 0.8; Ci = 0.5; Qisi = 12; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                        Qisi = 13; SRmacroChargesVent();
                    }
	            
                    return;
                }

	            
	            // With both flags at 1, the faces are laid out as in the suction case with both
	            // flags set.
	            if (Macro[7]==1 && Macro[40]==1)
                //#P08 sans ouverture
                {
	            
                    Continu1 = 1;
                    TypCC = 8;
	            
                    Ce = 0.8; Ci = -0.3; Qisi = 1; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    Ce = 0.8; Ci = -0.3; Qisi = 4; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP 
                    Ce = 0.5; Ci = 0.3; Qisi = 2; SRmacroChargesVent(); //côté MG sur Ap	
	                // Ce is not re-set here, so face 5 takes Ce = 0.5 from the line above and
	                // matches face 2.
	                Ci = 0.3; Qisi = 5; SRmacroChargesVent(); //côté MD sur Ap                     
	              

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 9; SRmacroChargesVent(); //#A08 toiture en surpression sur le zd
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 7; SRmacroChargesVent(); //V11 PAN MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 17; SRmacroChargesVent();//#A08 toiture en surpression sur le zd
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 11; SRmacroChargesVent();//V11 PAN MD
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 10; SRmacroChargesVent();//#A08 toiture en surpression sur le zd
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 8; SRmacroChargesVent();//V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 18; SRmacroChargesVent();//V11 PAN MG en dépression sur zd
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 12; SRmacroChargesVent();//V11 PAN MD

                    if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = 0.8; Ci = 0.5; Qisi = 19; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                        Qisi = 20; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14
                     
                    }
	            
                    return;
                }
	            
	            
           
            }
            
            //##
            else if (Ccdo[Ncc] == "VD.depr") //vent sur pos
            {
	            
	            // For right wind, faces 1 and 2 swap roles against left wind. Face 2 takes Ce =
	            // -0.8, face 1 takes Ce = -0.5, and Ci has opposite signs on the two faces.
	            if (Macro[7]==0 && Macro[40] == 0)
                //#P08 sans ouverture 
                {

                    Continu1 = 1;
                    TypCC = 8;
	            
                    //#P08
                    Ce = -0.8; Ci = -0.3; Qisi = 2; SRmacroChargesVent(); //côté opposé au vent A et extérieur sur AP
                    Ce = -0.5; Ci = 0.3; Qisi = 1; SRmacroChargesVent(); //côté MG sur Ap	                

                    Continu1 = Ccont;
                    TypCC = 10;
                    // The roof signs are mirrored from left wind: the even indices 4 and 6 take
                    // +S2p, and the odd indices 3 and 5 take -S2p.
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 4; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 6; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 3; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 5; SRmacroChargesVent(); //V11 PAN MD
                    if (Macro[55] == 1)
                    {
                        Continu1 = Ccont;
                        TypCC = 10;
                        // For right wind, the Macro[55] block uses Ce = 1 and Ci = 0.8, where
                        // left-wind suction uses -1 and -0.5.
                        Ce = 1; Ci = 0.8; Qisi = 7; SRmacroChargesVent();
                        Ce = 1; Ci = 0.8; Qisi = 8; SRmacroChargesVent();
                    }

                    if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        // The right-wind Macro[50] faces take Ce = -0.8 and Ci = -0.5. These are
                        // the left-wind values with both signs reversed.
                        Ce = -0.8; Ci = -0.5; Qisi = 7; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14+C11
                        Qisi = 8; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14+C11
                     
                    }
                    return;
                }
	            
	            // Walls take 1 to 4 in pairs: 2 and 4 get -0.8, 1 and 3 get -0.5. The roof moves
	            // to indices 5 to 8.
	            if (Macro[7]==0 && Macro[40] == 1)
                //#P08 sans ouverture 
                {

                    Continu1 = 1;
                    TypCC = 8;
	                
                    //#P08
                    Ce = -0.8; Ci = -0.3; Qisi = 2; SRmacroChargesVent(); //côté opposé au vent A et extérieur sur AP
                    Ce = -0.8; Ci = -0.3; Qisi = 4; SRmacroChargesVent(); //côté opposé au vent A et extérieur sur AP
                    Ce = -0.5; Ci = 0.3; Qisi = 1; SRmacroChargesVent(); //côté MG sur Ap
                    Ce = -0.5; Ci = 0.3; Qisi = 3; SRmacroChargesVent(); //côté MG sur Ap

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 6; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 8; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 5; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 7; SRmacroChargesVent(); //V11 PAN MD

	                if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        // Here the higher index is sent first, 12 and then 11. Both receive the
                        // same factors, because the second call keeps Ce and Ci.
                        Ce = -0.8; Ci = -0.5; Qisi = 12; SRmacroChargesVent(); //jpignon auvent
                        Qisi = 11; SRmacroChargesVent(); //jpignon auvent
                   
                    }
                    return;
                }


	            // Eight roof indices: 6, 7, 9 and 11 get +S2p, and 4, 5, 8 and 10 get -S2p. The
	            // Macro[50] faces are 13 and 12.
	            if (Macro[7]==1 && Macro[40] == 0)
                //#P08 sans ouverture 
                {

                    Continu1 = 1;
                    TypCC = 8;
	                
                    //#P08
                    Ce = -0.8; Ci = -0.3; Qisi = 2; SRmacroChargesVent(); //côté opposé au vent A et extérieur sur AP
                    Ce = -0.5; Ci = 0.3; Qisi = 1; SRmacroChargesVent(); //côté MG sur Ap
                
                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 6; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 7; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 9; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 11; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 4; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 5; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 8; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 10; SRmacroChargesVent(); //V11 PAN MD

	                if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = -0.8; Ci = -0.5; Qisi = 13; SRmacroChargesVent(); //jpignon auvent
                        Qisi = 12; SRmacroChargesVent(); //jpignon auvent
                   
                    }
                    return;
                }

	            // With both flags set, the walls use 1, 2, 4 and 5. The roof uses 7 to 12, 17 and
	            // 18, with the even indices and 18 positive. The Macro[50] faces are 20 and 19.
	            if (Macro[7]==1 && Macro[40] == 1)
                //#P08 sans ouverture 
                {

                    Continu1 = 1;
                    TypCC = 8;
	                
                    //#P08
                    Ce = -0.8; Ci = -0.3; Qisi = 2; SRmacroChargesVent(); //côté opposé au vent A et extérieur sur AP
                    Ce = -0.8; Ci = -0.3; Qisi = 5; SRmacroChargesVent(); //côté opposé au vent A et extérieur sur AP
                    Ce = -0.5; Ci = 0.3; Qisi = 1; SRmacroChargesVent(); //côté MG sur Ap
                    Ce = -0.5; Ci = 0.3; Qisi = 4; SRmacroChargesVent(); //côté MG sur Ap

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 10; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 8; SRmacroChargesVent(); //#A08 en surpression sur zd
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 18; SRmacroChargesVent(); //#A08 en surpression sur za
                    Ce = 1 * S2p; Ci = -0.3; Qisi = 12; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 9; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 7; SRmacroChargesVent(); //V11 PAN MG en dépression sur zd
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 17; SRmacroChargesVent(); //V11 PAN MG en dépression sur za
                    Ce = -1 * S2p; Ci = -0.3; Qisi = 11; SRmacroChargesVent(); //V11 PAN MD

	                if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = -0.8; Ci = -0.5; Qisi = 20; SRmacroChargesVent(); //jpignon auvent
                        Qisi = 19; SRmacroChargesVent(); //jpignon auvent
                   
                    }
                    return;
                }
	            
	            
	            
	            




            }
            //##
            else if (Ccdo[Ncc] == "VD.surp") //vent sur pos
            {
	            
	            // The right-wind overpressure case uses the same face indices as right-wind
	            // suction. Ci is +0.3 on face 2 and the roof, and -0.3 on face 1.
	            if (Macro[7]== 0 && Macro[40] == 0)
                {
                    Continu1 = 1;
                    TypCC = 8;
	            
                    Ce = -0.8; Ci = 0.3; Qisi = 2; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    Ce = -0.5; Ci = -0.3; Qisi = 1; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 4; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 6; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 3; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 5; SRmacroChargesVent(); //V11 PAN MD
                    if (Macro[55] == 1)
                    {
                        Continu1 = Ccont;
                        TypCC = 10;
                        Ce = 1; Ci = 0.8; Qisi = 7; SRmacroChargesVent();
                        Ce = 1; Ci = 0.8; Qisi = 8; SRmacroChargesVent();
                    }

                    if (Macro[50] == 1)
                    {
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = -0.8; Ci = -0.5; Qisi = 7; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14+C11
                        Qisi = 8; SRmacroChargesVent(); //jpignon auvent intérieur G+D=14+C11
                  
                    }
                    return;
                }
	            
	            // Wall pairs are 2/4 at Ce = -0.8 and 1/3 at Ce = -0.5. The roof uses indices 5 to
	            // 8.
	            if (Macro[7]==0 && Macro[40] == 1)
                {
                    Continu1 = 1;
                    TypCC = 8;
	            
                    Ce = -0.8; Ci = 0.3; Qisi = 2; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    Ce = -0.8; Ci = 0.3; Qisi = 4; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    Ce = -0.5; Ci = -0.3; Qisi = 1; SRmacroChargesVent(); //côté gauche du pignon
                    Ce = -0.5; Ci = -0.3; Qisi = 3; SRmacroChargesVent(); //côté droit du pignon

                    Continu1 = Ccont;
                    TypCC = 10;
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 6; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 8; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 5; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 7; SRmacroChargesVent(); //V11 PAN MD

	                if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = -0.8; Ci = -0.5; Qisi = 12; SRmacroChargesVent(); //jpignon auvent
                        Qisi = 11; SRmacroChargesVent(); //jpignon auvent
                   
                    }
                    return;
                }
		            
		            
	            // Unlike every other block, this one has no return. Execution goes on to the next
	            // test, which is false for this flag combination, and then reaches the final
	            // return.
	            if (Macro[7]==1 && Macro[40] == 0)
                {
                    Continu1 = 1;
                    TypCC = 8;
	               
                    Ce = -0.8; Ci = 0.3; Qisi = 2; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                    Ce = -0.5; Ci = -0.3; Qisi = 1; SRmacroChargesVent(); //côté opposé au vent A et exté|||rieur sur AP
                
                    Continu1 = Ccont;
                    TypCC = 10;
                    // This roof split differs from the right-wind suction case with the same
                    // flags: here 6, 7, 9 and 11 are positive, while 10, 4, 5 and 8 are negative.
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 6; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 7; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 9; SRmacroChargesVent(); //#A08 pan MG
                    Ce = 1 * S2p; Ci = 0.3; Qisi = 11; SRmacroChargesVent(); //#A08 pan MD
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 10; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 4; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 5; SRmacroChargesVent(); //V11 PAN MG
                    Ce = -1 * S2p; Ci = 0.3; Qisi = 8; SRmacroChargesVent(); //V11 PAN MD

	                if (Macro[50] == 1)
                    {
	                    //jpignon auvent intérieur MD=pan7
                        Continu1 = 1;
                        TypCC = 8;
                        Ce = -0.8; Ci = -0.5; Qisi = 13; SRmacroChargesVent(); //jpignon auvent
                        Qisi = 12; SRmacroChargesVent(); //jpignon auvent
                   
                    }
		            
		            
	
                }

	            
	            
		            // This is the last flag test in this case. It runs when both flags are 1,
		            // using the same indices as right-wind suction with both flags set.
		            if (Macro[7]== 1 && Macro[40] == 1)
                    {
                        Continu1 = 1;
                        TypCC = 8;

                        Ce = -0.8; Ci = 0.3; Qisi = 2; SRmacroChargesVent(); 
                        Ce = -0.8; Ci = 0.3; Qisi = 5; SRmacroChargesVent(); 
                        Ce = -0.5; Ci = -0.3; Qisi = 1; SRmacroChargesVent(); 
                        Ce = -0.5; Ci = -0.3; Qisi = 4; SRmacroChargesVent(); 

                        Continu1 = Ccont;
                        TypCC = 10;
                        Ce = 1 * S2p; Ci = 0.3; Qisi = 10; SRmacroChargesVent(); 
                        Ce = 1 * S2p; Ci = 0.3; Qisi = 8; SRmacroChargesVent(); 
                        Ce = 1 * S2p; Ci = 0.3; Qisi = 18; SRmacroChargesVent(); 
                        Ce = 1 * S2p; Ci = 0.3; Qisi = 12; SRmacroChargesVent(); 
                        Ce = -1 * S2p; Ci = 0.3; Qisi = 9; SRmacroChargesVent(); 
                        Ce = -1 * S2p; Ci = 0.3; Qisi = 7; SRmacroChargesVent(); 
                        Ce = -1 * S2p; Ci = 0.3; Qisi = 17; SRmacroChargesVent(); 
                        Ce = -1 * S2p; Ci = 0.3; Qisi = 11; SRmacroChargesVent(); 

                        if (Macro[50] == 1)
                        {
                            //jpignon auvent intérieur MD=pan7
                            Continu1 = 1;
                            TypCC = 8;
                            Ce = -0.8; Ci = -0.5; Qisi = 20; SRmacroChargesVent();
                            Qisi = 19; SRmacroChargesVent(); 

                        }
		            
		            
	
                    }



            }
            // Reached when no string or flag combination returned earlier. In that case no further
            // load is sent.
            return;
        }
        #endregion Méthodes

    }

}
