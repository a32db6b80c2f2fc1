''' <summary>
''' One shared reference per screen. A Module's fields exist once for the whole program, and Friend
''' keeps them inside this assembly. Module members can be reached by their bare name, so callers
''' write frmSquats rather than formTracker.frmSquats.
''' </summary>
Module formTracker

    'pwwpro
    'required for WorkoutWizard.
    Friend frmWorkoutWizard As WorkoutWizard
    'required for linking back.
    Friend frmmusclegain As musclegain
    ''' <summary>
    ''' Every field here starts as Nothing, and nothing in this module creates a form. A back link
    ''' that reads one of these before any screen has stored an instance in it has no form to return
    ''' to, so the screen that is linked back to must be assigned first.
    ''' </summary>
    Friend frmshaping As shaping
    '--------------------------------------MUSCLE GAINING SECTION----------------------------MUSCLE GAINING SECTION----------MUSCLE GAINING SECTION-------------------------------------------------------------------------------------------------------------------------MUSCLE GAINING SECTION----------------
    'workout sections
    Friend frmanatomy As anatomy
    Friend frmanatomyB As anatomyB
    ''' <summary>
    ''' Assigning a new instance to a field replaces the reference but does not close the form it
    ''' held. That form stays open and can no longer be reached through this module, so reuse the
    ''' stored instance or close the old one before overwriting it.
    ''' </summary>
    Friend frmthreeday_musclegain As threeday_musclegain
    Friend frmfourday_musclegain As fourday_musclegain
    Friend frmfiveday_musclegain As fiveday_musclegain
    Friend frmroutine_overview As routine_overview

    'particular exercises
    Friend frmchest_exercises As chest_exercises
    ''' <summary>
    ''' A form opened with Show and then closed is disposed, yet its field still holds it and is not
    ''' Nothing. Test IsDisposed before calling Show on it again, or store a fresh instance.
    ''' </summary>
    Friend frmshoulder_exercises As shoulder_exercises
    Friend frmcalf_exercises As calf_exercises
    Friend frmquad_exercises As quad_exercises
    Friend frmHamstring_Exercises As Hamstring_Exercises
    Friend frmab_exercises As ab_exercises
    Friend frmBack_exercises As Back_exercises
    Friend frmBicep_Exercises As Bicep_Exercises
    Friend frmTricep_Exercises As Tricep_Exercises
    Friend frmForearm_Exercises As Forearm_Exercises

    '-------------------------------------CHEST CHEST CHEST CHEST---------------CHEST CHEST CHEST----------------------------CHEST CHEST CHEST CHEST CHEST CHEST CHEST-------------------
    'EXERCISES
    Friend frmbenchPress As benchPress
    ''' <summary>
    ''' As long as a field holds a form, that form and all of its controls stay in memory. Set the
    ''' field to Nothing once no screen will return to it.
    ''' </summary>
    Friend frmInclineBenchPress As InclineBenchPress
    Friend frmflyes As flyes
    Friend frmdeclineBenchPress As declineBenchPress
    Friend frmbarbellPress As barbellPress
    'presses
    Friend frmrear_dumbell_raises As rear_dumbell_raises
    ''' <summary>
    ''' The field above spells its type rear_dumbell_raises, while the sheet further down is
    ''' Rear_Dumbbell_Raises_Sheet. A search on one spelling misses the other.
    ''' </summary>
    Friend frmside_lat_raises As side_lat_raises
    Friend frmStanding_Calf_Raises As Standing_Calf_Raises
    Friend frmSeated_Calf_Raises As Seated_Calf_Raises
    Friend frmSquats As Squats
    Friend frmLeg_Press As Leg_Press
    Friend frmLunges As Lunges
    Friend frmLeg_Extensions As Leg_Extensions
    Friend frmStiff_Legged_Deadlifts As Stiff_Legged_Deadlifts
    Friend frmLeg_Curls As Leg_Curls
    Friend frmFloor_Crunches As Floor_Crunches
    Friend frmLeg_Raises As Leg_Raises
    Friend frmMachine_Pullovers As Machine_Pullovers
    Friend frmReverse_Grip_Barbell_Rows As Reverse_Grip_Barbell_Rows
    Friend frmSeated_Cable_Rows As Seated_Cable_Rows
    Friend frmChins As Chins
    Friend frmStanding_Barbell_Curls As Standing_Barbell_Curls
    Friend frmSeated_Dumbbell_Curls As Seated_Dumbbell_Curls
    Friend frmCable_Pull_Downs As Cable_Pull_Downs
    Friend frmBarbell_Extensions As Barbell_Extensions
    Friend frmWrist_Curls As Wrist_Curls
    Friend frmHammer_Curls As Hammer_Curls

    'Below are 2006 forms here 'pwwpro

    'the main selection form for chest
    Friend frmchest_exercises_all As chest_exercises_all
    'cable crossovers
    Friend frmCable_Crossovers As Cable_Crossovers
    'all the chest pages
    Friend frmchest_exercises_all_p2 As chest_exercises_all_p2

    'bench press - TO SET UP A LINK IN TOUCHTOFORM
    Friend frmBench_Press_Sheet As Bench_Press_Sheet
    Friend frmIncline_Bench_Press_Sheet As Incline_Bench_Press_Sheet
    Friend frmDumbbell_Flyes_Sheet As Dumbbell_Flyes_Sheet
    Friend frmDecline_Bench_Press_Sheet As Decline_Bench_Press_Sheet
    Friend frmCable_Crossovers_Sheet As Cable_Crossovers_Sheet
    Friend frmChest_Dips As Chest_Dips
    Friend frmDumbbell_Bench_Press As Dumbbell_Bench_Press
    Friend frmIncline_Dumbbell_Bench_Press As Incline_Dumbbell_Bench_Press
    Friend frmSmith_Bench_Press As Smith_Bench_Press
    Friend frmSmith_Incline_Bench_Press As Smith_Incline_Bench_Press

    ''' <summary>
    ''' Each exercise page and its _Sheet page have separate fields of separate types. Both may be
    ''' alive at once, and each needs its own Nothing and IsDisposed check.
    ''' </summary>
    Friend frmChest_Dips_Sheet As Chest_Dips_Sheet
    Friend frmDumbbell_Bench_Press_Sheet As Dumbbell_Bench_Press_Sheet
    Friend frmIncline_Dumbbell_Bench_Press_Sheet As Incline_Dumbbell_Bench_Press_Sheet
    Friend frmSmith_Bench_Press_Sheet As Smith_Bench_Press_Sheet
    Friend frmSmith_Incline_Bench_Press_Sheet As Smith_Incline_Bench_Press_Sheet

    'weight training journal forms
    Friend frm_PickJournal As PickJournal
    ''' <summary>
    ''' Any screen in the assembly can read or clear these journal fields. A screen that sets one to
    ''' Nothing changes what every other journal screen finds there.
    ''' </summary>
    Friend frmWeightJournalPick As WeightJournalPick
    Friend frm_WeightTrainingSheet As WeightTrainingSheet
    Friend frmjournal_addnotes As journal_addnotes
    Friend frmwts As wts
    Friend frmjournal_dates As journal_dates
    Friend frmjournal_exercises As journal_exercises
    Friend frmjournal_viewnotes As journal_viewnotes
    Friend frmjournal_edit_entries As journal_edit_entries
    Friend frmjournal_erase_entry As journal_erase_entry
    Friend frmjournal_erase_exercise As journal_erase_exercise

    '-------------------------------------AEROBICS AEROBICS AEROBICS AEROBICS---------------AEROBICS AEROBICS AEROBICS----------------------------AEROBICS AEROBICS AEROBICS AEROBICS-------------------
    'aerobic journal forms
    Friend frm_AerobicJournalPick As AerobicJournalPick
    ''' <summary>
    ''' The aerobic journal fields use the frm_ prefix, while most weight journal fields use frm
    ''' alone. Search by type name when looking for a reference.
    ''' </summary>
    Friend frm_Aerobics_Sheet As Aerobics_Sheet
    Friend frm_AerobicJournalRead As AerobicJournalRead
    Friend frm_aerobic_journal_dates As aerobic_journal_dates
    Friend frm_aerobic_journal_exercises As aerobic_journal_exercises
    Friend frm_aerobic_journal_viewnotes As aerobic_journal_viewnotes
    Friend frm_aerobicJournal_EditEntry As aerobicJournal_EditEntry
    Friend frm_aerobic_journal_erase_entry As aerobic_journal_erase_entry
    Friend frm_aerobic_journal_erase_exercise As aerobic_journal_erase_exercise
    Friend frm_aerobic_journal_addnotes As aerobic_journal_addnotes

    '-------------------------------------SHOULDER SHEETS-------------------

    'presses
    Friend frmBarbell_Press_Sheet As Barbell_Press_Sheet
    'raises
    Friend frmRear_Dumbbell_Raises_Sheet As Rear_Dumbbell_Raises_Sheet
    Friend frmSide_Dumbbell_Raises_Sheet As Side_Dumbbell_Raises_Sheet

    '-------------------------------------SHOULDER SHOULDER SHOULDER SHOULDER---------------SHOULDER SHOULDER SHOULDER----------------------------SHOULDER SHOULDER SHOULDER SHOULDER SHOULDER SHOULDER SHOULDER-------------------
    'the main selection form for shoulders
    Friend frmshoulder_exercises_all As shoulder_exercises_all
    'the form for presses
    Friend frmDumbbell_Presses As Dumbbell_Presses
    Friend frmFront_Dumbbell_Raises As Front_Dumbbell_Raises
    Friend frmDumbbell_Presses_Sheet As Dumbbell_Presses_Sheet
    Friend frmFront_Dumbbell_Raises_Sheet As Front_Dumbbell_Raises_Sheet
    'page 2
    Friend frmshoulder_exercises_allp2 As shoulder_exercises_allp2
    Friend frmLying_Side_Lateral_Raises As Lying_Side_Lateral_Raises
    Friend frmReverse_Dumbbell_Lateral_Raises As Reverse_Dumbbell_Lateral_Raises
    Friend frmLying_Side_Lateral_Raises_Sheet As Lying_Side_Lateral_Raises_Sheet
    Friend frmReverse_Dumbbell_Lateral_Raises_Sheet As Reverse_Dumbbell_Lateral_Raises_Sheet

    '-------------------------------------CALF CALF CALF CALF CALF---------------CALF CALF CALF CALF CALF----------------------------CALF CALF CALF CALF CALF CALF CALF-------------------
    'calf forms
    Friend frmStanding_Calf_Raises_Sheet As Standing_Calf_Raises_Sheet
    Friend frmSeated_Calf_Raises_Sheet As Seated_Calf_Raises_Sheet
    Friend frmcalf_exercises_all As calf_exercises_all
    Friend frmOne_leg_Dumbbell_Calf_Raises As One_leg_Dumbbell_Calf_Raises
    Friend frmOne_leg_Dumbbell_Calf_Raises_Sheet As One_leg_Dumbbell_Calf_Raises_Sheet

    '-------------------------------------QUADS QUADS QUADS QUADS---------------QUADS QUADS QUADS QUADS----------------------------QUADS QUADS QUADS QUADS QUADS QUADS QUADS-------------------
    'quad exercises main form
    Friend frmquad_exercises_all As quad_exercises_all
    ''' <summary>
    ''' These fields add no locking. Windows Forms controls must only be used from the thread that
    ''' created them, so set and read these references on the UI thread.
    ''' </summary>
    Friend frmSmith_Squats As Smith_Squats
    Friend frmDumbbell_Squats As Dumbbell_Squats
    Friend frmFront_Squats As Front_Squats
    Friend frmHack_Squats As Hack_Squats
    'page two of the above form
    Friend frmquad_exercises_allp2 As quad_exercises_allp2
    Friend frmSquats_Sheet As Squats_Sheet
    Friend frmSmith_Squats_Sheet As Smith_Squats_Sheet
    Friend frmDumbbell_Squats_Sheet As Dumbbell_Squats_Sheet
    Friend frmFront_Squats_Sheet As Front_Squats_Sheet
    Friend frmHack_Squats_Sheet As Hack_Squats_Sheet
    Friend frmLunges_Sheet As Lunges_Sheet
    Friend frmLeg_Press_Sheet As Leg_Press_Sheet
    Friend frmLeg_Extensions_Sheet As Leg_Extensions_Sheet

    '-------------------------------------HAMSTRING HAMSTRING HAMSTRING---------------HAMSTRING HAMSTRING HAMSTRING----------------------------HAMSTRING HAMSTRING HAMSTRING HAMSTRING HAMSTRING HAMSTRING HAMSTRING-------------------
    'hamstring exercises - main form
    Friend frmHamstrings_Exercises_All As Hamstring_Exercises_All
    ''' <summary>
    ''' The selection form just above is stored in frmHamstrings_Exercises_All, while its type is
    ''' Hamstring_Exercises_All. Search by the type name to find its uses.
    ''' </summary>
    Friend frmStanding_Leg_Curls As Standing_Leg_Curls
    Friend frmDumbbell_Leg_Curls As Dumbbell_Leg_Curls
    Friend frmDumbbell_Stiff_Legged_Deadlifts As Dumbbell_Stiff_Legged_Deadlifts
    'page two
    Friend frmLeg_Curls_Sheet As Leg_Curls_Sheet
    Friend frmStanding_Leg_Curls_Sheet As Standing_Leg_Curls_Sheet
    Friend frmDumbbell_Leg_Curls_Sheet As Dumbbell_Leg_Curls_Sheet
    Friend frmStiff_Legged_Deadlifts_Sheet As Stiff_Legged_Deadlifts_Sheet
    Friend frmDumbbell_Stiff_Legged_Deadlifts_Sheet As Dumbbell_Stiff_Legged_Deadlifts_Sheet

    '-------------------------------------AB AB AB AB AB AB AB ---------------AB AB AB AB AB AB AB ----------------------------AB AB AB AB AB AB AB -------------------
    'ab exercises - main form
    Friend frmab_exercises_all As ab_exercises_all
    Friend frmRope_Crunches As Rope_Crunches
    Friend frmVertical_Leg_Raises As Vertical_Leg_Raises
    Friend frmSeated_Leg_Tucks As Seated_Leg_Tucks
    'page two of the ab exercises
    Friend frmFloor_Crunches_Sheet As Floor_Crunches_Sheet
    Friend frmRope_Crunches_Sheet As Rope_Crunches_Sheet
    Friend frmLying_Leg_Raises_Sheet As Lying_Leg_Raises_Sheet
    Friend frmVertical_Leg_Raises_Sheet As Vertical_Leg_Raises_Sheet
    Friend frmSeated_Leg_Tucks_Sheet As Seated_Leg_Tucks_Sheet
    'page three
    Friend frmab_exercises_allp2 As ab_exercises_allp2
    Friend frmBent_Knee_Leg_Raises As Bent_Knee_Leg_Raises
    Friend frmReverse_Crunches As Reverse_Crunches
    Friend frmSide_Leg_Raises As Side_Leg_Raises
    Friend frmBent_Knee_Side_Leg_Raises As Bent_Knee_Side_Leg_Raises
    Friend frmTwisting_Floor_Crunches As Twisting_Floor_Crunches
    'the respective links for the ab splits
    Friend frmBent_Knee_Leg_Raises_Sheet As Bent_Knee_Leg_Raises_Sheet
    Friend frmReverse_Crunches_Sheet As Reverse_Crunches_Sheet
    Friend frmSide_Leg_Raises_Sheet As Side_Leg_Raises_Sheet
    Friend frmBent_Knee_Side_Leg_Raises_Sheet As Bent_Knee_Side_Leg_Raises_Sheet
    Friend frmTwisting_Floor_Crunches_Sheet As Twisting_Floor_Crunches_Sheet

    '-------------------------------------BACK BACK BACK BACK BACK---------------BACK BACK BACK BACK BACK----------------------------BACK BACK BACK BACK BACK BACK BACK-------------------
    'back exercises - main form
    Friend frmLat_Exercises_All As Lat_Exercises_All
    Friend frmWide_Grip_Chins As Wide_Grip_Chins
    Friend frmClose_Grip_Chins As Close_Grip_Chins
    Friend frmOne_Arm_Dumbbell_Rows As One_Arm_Dumbbell_Rows
    Friend frmChins_Sheet As Chins_Sheet
    Friend frmWide_Grip_Chins_Sheet As Wide_Grip_Chins_Sheet
    Friend frmClose_Grip_Chins_Sheet As Close_Grip_Chins_Sheet
    Friend frmReverse_Grip_Barbell_Rows_Sheet As Reverse_Grip_Barbell_Rows_Sheet
    Friend frmOne_Arm_Dumbbell_Rows_Sheet As One_Arm_Dumbbell_Rows_Sheet
    'page two of above - exercises splits respectively are below
    Friend frmLat_Exercises_Allp2 As Lat_Exercises_Allp2
    Friend frmDumbbell_Pullovers As Dumbbell_Pullovers
    Friend frmMachine_Pullovers_Sheet As Machine_Pullovers_Sheet
    Friend frmDumbbell_Pullovers_Sheet As Dumbbell_Pullovers_Sheet
    Friend frmSeated_Cable_Rows_Sheet As Seated_Cable_Rows_Sheet
    'midback section below
    Friend frmBent_Over_Barbell_Rows As Bent_Over_Barbell_Rows
    ''' <summary>
    ''' Declaration order in this module carries no meaning. Fields are grouped by section only for
    ''' reading, and each one is set and cleared on its own, as here where a row exercise precedes
    ''' its own selection form.
    ''' </summary>
    Friend frmMidback_Exercises_All As Midback_Exercises_All
    Friend frmT_Bar_Rows As T_Bar_Rows
    Friend frmBent_Over_Barbell_Rows_Sheet As Bent_Over_Barbell_Rows_Sheet
    Friend frmT_Bar_Rows_Sheet As T_Bar_Rows_Sheet

    '-------------------------------------BICEP BICEP BICEP BICEP BICEP---------------BICEP BICEP BICEP BICEP BICEP----------------------------BICEP BICEP BICEP BICEP BICEP BICEP BICEP-------------------
    'bicep - main form
    Friend frmbicep_exercises_all As bicep_exercises_all
    Friend frmDumbbell_Concentration_Curls As Dumbbell_Concentration_Curls
    Friend frmLying_Dumbbell_Curls As Lying_Dumbbell_Curls
    Friend frmPreacher_Curls As Preacher_Curls
    'splits of the above
    Friend frmStanding_Barbell_Curls_Sheet As Standing_Barbell_Curls_Sheet
    Friend frmSeated_Dumbbell_Curls_Sheet As Seated_Dumbbell_Curls_Sheet
    Friend frmDumbbell_Concentration_Curls_Sheet As Dumbbell_Concentration_Curls_Sheet
    Friend frmLying_Dumbbell_Curls_Sheet As Lying_Dumbbell_Curls_Sheet
    Friend frmPreacher_Curls_Sheet As Preacher_Curls_Sheet
    'page 2 bicep exercises
    Friend frmbicep_exercises_all_p2 As bicep_exercises_all_p2
    Friend frmDumbbell_Preacher_Curls As Dumbbell_Preacher_Curls
    Friend frmDumbbell_Preacher_Curls_Sheet As Dumbbell_Preacher_Curls_Sheet


    '-------------------------------------TRICEP TRICEP TRICEP TRICEP---------------TRICEP TRICEP TRICEP TRICEP----------------------------TRICEP TRICEP TRICEP TRICEP TRICEP TRICEP TRICEP-------------------
    Friend frmTricep_Exercises_All As Tricep_Exercises_All
    Friend frmDumbbell_Extensions As Dumbbell_Extensions
    Friend frmTricep_bench_dips As Tricep_bench_dips
    Friend frmRope_Pulldowns As Rope_Pulldowns
    Friend frmReverse_Grip_Pull_Downs_Sheet As Reverse_Grip_Pull_Downs_Sheet
    Friend frmBarbell_Extensions_Sheet As Barbell_Extensions_Sheet
    Friend frmDumbbell_Extensions_Sheet As Dumbbell_Extensions_Sheet
    Friend frmTricep_bench_dips_Sheet As Tricep_bench_dips_Sheet
    Friend frmRope_Pulldowns_Sheet As Rope_Pulldowns_Sheet

    '-------------------------------------FOREARM FOREARM FOREARM FOREARM FOREARM---------------FOREARM FOREARM FOREARM FOREARM----------------------------FOREARM FOREARM FOREARM FOREARM FOREARM FOREARM FOREARM-------------------
    Friend frmForearm_Exercises_All As Forearm_Exercises_All
    Friend frmDumbbell_Wrist_Curls As Dumbbell_Wrist_Curls
    Friend frmReverse_Preacher_Curls As Reverse_Preacher_Curls
    Friend frmBarbell_Wrist_Curls_Sheet As Barbell_Wrist_Curls_Sheet
    Friend frmDumbbell_Wrist_Curls_Sheet As Dumbbell_Wrist_Curls_Sheet
    Friend frmHammer_Curls_Sheet As Hammer_Curls_Sheet
    Friend frmReverse_Preacher_Curls_Sheet As Reverse_Preacher_Curls_Sheet

    '-------------------------------------MUSCLEGAIN VOLUME -- Added 32 2006 12-5 -- Very big code changes here.
    Friend frmGermanVolumeTraining As GermanVolumeTraining
    'Gmv Chest - main chest exercise page
    Friend frmgmv_chest_exercises As gmv_chest_exercises
    'help page for above page
    Friend frmhelp_gmv As help_gmv
    'gmv shoulders
    Friend frmgmv_Shoulder_exercises As gmv_Shoulder_exercises
    'gmv calfs
    Friend frmgmv_calf_exercises As gmv_calf_exercises
    'gmv quads
    Friend frmgmv_quad_exercises As gmv_quad_exercises
    'gmv hamstrings
    Friend frmgmv_Hamstring_Exercises As gmv_Hamstring_Exercises
    'gmv abs
    Friend frmgmv_ab_exercises As gmv_ab_exercises
    'gmv backs
    Friend frmgmv_Back_exercises As gmv_Back_exercises
    'gmv bicep exercises
    Friend frmgmv_Bicep_Exercises As gmv_Bicep_Exercises
    'tri
    Friend frmgmv_Tricep_Exercises As gmv_Tricep_Exercises
    'supersets
    Friend frmSupersets As Supersets
    'design two
    Friend frmfourday_gmv As fourday_gmv
    ''' <summary>
    ''' The gmv and supersets groups each hold their own four-day and five-day design forms. These
    ''' are distinct types from the muscle-gain splits, so setting one never affects the other.
    ''' </summary>
    Friend frmfiveday_gmv As fiveday_gmv
    'gmv forearms
    Friend frmgmv_Forearm_Exercises As gmv_Forearm_Exercises

    '--supersets  added 32
    'supersets chest - main chest exercise page
    Friend frmsupersets_chest_exercises As supersets_chest_exercises
    'help supersets
    Friend frmhelp_supersets As help_supersets
    'supersets shoulders
    Friend frmsupersets_shoulder_exercises As supersets_shoulder_exercises
    'supersets calfs
    Friend frmsupersets_calf_exercises As supersets_calf_exercises
    'supersets quads
    Friend frmsupersets_quad_exercises As supersets_quad_exercises
    'supersets hamstrings
    Friend frmsupersets_Hamstring_Exercises As supersets_Hamstring_Exercises
    'supersets abs
    Friend frmsupersets_ab_exercises As supersets_ab_exercises
    'supersets backs
    Friend frmsupersets_Back_exercises As supersets_Back_exercises
    'supersets bicep exercises
    Friend frmsupersets_Bicep_Exercises As supersets_Bicep_Exercises
    'tri
    Friend frmsupersets_Tricep_Exercises As supersets_Tricep_Exercises
    'design two
    Friend frmfourday_supersets As fourday_supersets
    Friend frmfiveday_supersets As fiveday_supersets
    'supersets forearms
    Friend frmsupersets_Forearm_Exercises As supersets_Forearm_Exercises
    '-------------------------------------MUSCLEGAIN -- Added 32 2006 12-5 -- Very big code changes here.

    '-----------------------------------------------------------MAIN SHAPING SECTION-----SHAPING SHAPING SHAPING SHAPING SHAPING----------------------------------------------------
    'workout splits....
    Friend frmshaping_fullbody As shaping_fullbody
    Friend frmlower_body As lower_body
    Friend frmlower_abs As lower_abs
    Friend frmsthreeday As sthreeday
    'supporting main exercises screens
    Friend frmshaping_chest_exercises As shaping_chest_exercises
    ''' <summary>
    ''' Shaping screens are separate types from the muscle-gain screens, even for the same body
    ''' part, for example shaping_chest_exercises and chest_exercises. The two sections never share
    ''' a form instance, and clearing one leaves the other in place.
    ''' </summary>
    Friend frmshaping_shoulder_exercises As shaping_shoulder_exercises
    Friend frmshaping_calf_exercises As shaping_calf_exercises
    Friend frmshaping_quad_exercises As shaping_quad_exercises
    Friend frmshapingHamstring_Exercises As shapingHamstring_Exercises
    Friend frmshaping_ab_exercises As shaping_ab_exercises
    Friend frmshaping_Back_exercises As shaping_Back_exercises
    Friend frmshaping_Bicep_Exercises As shaping_Bicep_Exercises
    Friend frmshaping_Tricep_Exercises As shaping_Tricep_Exercises
    'four day shaping
    Friend frmsfourday As sfourday
    ''' <summary>
    ''' The cable abductor and adductor pages and their sheets appear only in this shaping group.
    ''' Nothing in the muscle-gain sections holds a reference to them.
    ''' </summary>
    Friend frmshaping_thigh_exercises As shaping_thigh_exercises
    Friend frmCable_Abductors As Cable_Abductors
    Friend frmCable_Adductors As Cable_Adductors
    Friend frmCable_Abductors_Sheet As Cable_Abductors_Sheet
    Friend frmCable_Adductors_Sheet As Cable_Adductors_Sheet
    Friend frmsfiveday As sfiveday
    Friend frmShaping_Forearm_Exercises As Shaping_Forearm_Exercises
    Friend frmInner_Thigh_Exercises_All As Inner_Thigh_Exercises_All
    Friend frmGlute_Exercises_All As Glute_Exercises_All
    Friend frmOuter_Thigh_Exercises_All As Outer_Thigh_Exercises_All

    '-----------------main exercises form
    Friend frmLower_Back_Exercises_All As Lower_Back_Exercises_All
    'particular pages links
    Friend frmDeadlifts As Deadlifts
    Friend frmGood_Mornings As Good_Mornings
    Friend frmHyperextensions As Hyperextensions
    Friend frmDeadlifts_Sheet As Deadlifts_Sheet
    Friend frmGood_Mornings_Sheet As Good_Mornings_Sheet
    Friend frmHyperextensions_Sheet As Hyperextensions_Sheet

    '-------------------------------------GLUTE GLUTE GLUTE GLUTE GLUTE---------------GLUTE GLUTE GLUTE GLUTE----------------------------GLUTE GLUTE GLUTE GLUTE GLUTE GLUTE GLUTE-------------------
    Friend frmBench_Kickbacks As Bench_Kickbacks
    Friend frmRear_Leg_Scissors As Rear_Leg_Scissors
    ''' <summary>
    ''' Unlike the other sheet fields, both this field and its type end in Sheets. A search for the
    ''' _Sheet suffix followed by a word boundary will not match it.
    ''' </summary>
    Friend frmBench_Kickbacks_Sheets As Bench_Kickbacks_Sheets
    Friend frmRear_Leg_Scissors_Sheet As Rear_Leg_Scissors_Sheet

    '------------------------------------------TRAPS TRAPS TRAPS TRAPS --------------------------TRAPS TRAPS TRAPS TRAPS ----------------------------TRAPS TRAPS TRAPS TRAPS TRAPS TRAPS TRAPS -------------------
    'traps exercise main menu form
    Friend frmTraps_Exercises_All As Traps_Exercises_All
    Friend frmBarbell_Upright_Rows As Barbell_Upright_Rows
    Friend frmBarbell_Shrugs As Barbell_Shrugs
    Friend frmSmith_Upright_Rows As Smith_Upright_Rows
    Friend frmDumbbell_Upright_Rows As Dumbbell_Upright_Rows
    Friend frmSmith_Shrugs As Smith_Shrugs
    Friend frmBarbell_Upright_Rows_Sheet As Barbell_Upright_Rows_Sheet
    Friend frmSmith_Upright_Rows_Sheet As Smith_Upright_Rows_Sheet
    Friend frmDumbbell_Upright_Rows_Sheet As Dumbbell_Upright_Rows_Sheet
    Friend frmBarbell_Shrugs_Sheet As Barbell_Shrugs_Sheet
    Friend frmSmith_Shrugs_Sheet As Smith_Shrugs_Sheet
    'traps part 2
    Friend frmTraps_Exercises_Allp2 As Traps_Exercises_Allp2
    Friend frmDumbbell_Shrugs As Dumbbell_Shrugs
    'the splits for the above is below
    Friend frmDumbbell_Shrugs_Sheet As Dumbbell_Shrugs_Sheet

    'HELP PAGES - LINKS TO PAGES THEY ARE IN
    Friend frmhelp_navigation As help_navigation
    ''' <summary>
    ''' Field names mirror type names, including spellings such as help_savingwokouts. Renaming a
    ''' form class leaves its field under the old name unless the field is renamed too, and help
    ''' fields mix the frm_ and frm prefixes.
    ''' </summary>
    Friend frm_help_saving_weight_workouts As help_saving_weight_workouts
    Friend frmhelp_savingwokouts As help_savingwokouts
    Friend frm_help_writing_to_journal As help_writing_to_journal
    Friend frmhelp_viewingworkouts As help_viewingworkouts
    Friend frm_help_editing_entries As help_editing_entries
    Friend frm_help_troubleshooting As help_troubleshooting
    Friend frmhelp_aboutpts As help_aboutpts
    Friend frm_help_aboutpww As help_aboutpww
    'disclaimer
    Friend frmDisclaimer As Disclaimer
    'adding exercises.
    Friend frmhelp_adding_exercises As help_adding_exercises
    Friend frmhelp_free_trial As help_free_trial
    'end add minor release 32
End Module
