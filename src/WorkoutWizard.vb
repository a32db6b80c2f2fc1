' Prepares the application's startup screen. When the form loads, it hides the application's forms
' and then makes sure three SQL Server Compact database files exist under \My Documents. For each
' missing file it creates the file and its tables, and it fills the two exercise-list databases
' with default exercise names. Once a file exists, its creation routine does nothing on later
' loads. The menu items and picture boxes open other forms through shared form references,
' creating each form on first use and reusing that same instance afterwards; HideAll, the one
' public routine, hides whichever of those forms have been created.
Imports System.Data.SqlServerCe

''' <summary>
''' WorkoutWizard keeps no fields of its own. Everything it shares with the rest of the program goes
''' through the form references it reads and assigns, such as frmmusclegain and frmshaping, and
''' through the three database files it creates. Any code that uses the same references works with
''' the instances created here, and the database files outlive the running program, so what this
''' class creates on one run is found again on the next.
''' </summary>
Public Class WorkoutWizard

    ''' <summary>
    ''' Opens the muscle gain form. The musclegain instance is created only when frmmusclegain is
    ''' Nothing, so only the first click builds it. Later clicks call Show on the same object, and
    ''' the form reappears with whatever state it had when it was last hidden instead of starting
    ''' fresh. PictureBox2_Click does the same through the same reference, so the menu item and the
    ''' picture both reach one shared instance.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' The Nothing test is what makes reuse work. Without it, every click would build a new
        ' musclegain and overwrite the reference, leaving earlier copies unreachable through
        ' frmmusclegain, and HideAll could then only hide the latest copy.
        If (frmmusclegain Is Nothing) Then
            frmmusclegain = New musclegain
        End If
        ' Show makes the stored instance visible whether it was just created or had been hidden by
        ' HideAll. It does nothing to this wizard form, which stays open underneath.
        frmmusclegain.Show()
    End Sub

    ''' <summary>
    ''' Picture-box counterpart of MenuItem5_Click. Both paths share frmmusclegain, so whichever is
    ''' used first creates the form and the other reuses it; a change to how the form is opened has
    ''' to be made in both handlers to keep them alike.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'Switch to Muscle Gain.
        If (frmmusclegain Is Nothing) Then
            ' The same first-use check as in the menu handler. If the menu item already created
            ' the form, this branch is skipped and the existing instance is shown.
            frmmusclegain = New musclegain
        End If

        frmmusclegain.Show()
    End Sub

    ''' <summary>
    ''' Startup sequence. HideAll runs first, before any database work, so no earlier forms are left
    ''' showing while the files are checked. The three creation routines then run in turn, each
    ''' guarded by its own file check, so on a device where all three files already exist the load
    ''' does no database work. The routines use separate files and do not depend on each other's
    ''' results. An exception from any one of them ends the load there, and the routines after it do
    ''' not run on that load.
    ''' </summary>
    Private Sub WorkoutWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This procedure will run when this form shows up.

        'Hide all forms except for this one.
        HideAll()

        'Call function to check if main database file exists (and if not,create it).
        CreateMainDatabase()

        'Call function to check if cardio database file exists (and if not,create it).
        CreateCardioDatabase()

        'Call to function to check if weight exlist database file exists (and if not create it).
        CreateWT_ExlistDatabase()
    End Sub
    ''' <summary>
    ''' Creates pww_dbase.sdf with two tables, Workout_ppc and notes, when the file is absent. The
    ''' decision rests only on whether the file exists: an existing file is left untouched and its
    ''' tables are not checked. A schema change made here therefore reaches only devices that do not
    ''' yet have the file. Both tables are created empty, and nothing is seeded into this database.
    ''' </summary>
    Private Sub CreateMainDatabase()
        'This procedure will check if the main database has been created already. If it has not been created, 
        'we will create it.

        If (System.IO.File.Exists("\My Documents\pww_dbase.sdf")) Then
        Else 'DB File Not Found, SO Create It.
            ' The path in the File.Exists test, in this engine's connection string and in the
            ' SqlCeConnection below must all name the same file. If one of them is changed without
            ' the others, the existence check and the creation will point at different files. The
            ' path is rooted and has no drive letter.
            Dim engine As New SqlServerCe.SqlCeEngine("data source=\My Documents\pww_dbase.sdf")
            ' CreateDatabase only produces an empty .sdf file with no tables. It raises an error
            ' if the file is already there, which is why it sits only in the Else branch of the
            ' File.Exists test. The tables are added afterwards over a separate connection opened
            ' on the new file.
            engine.CreateDatabase()

            'Create The DataBase Table.
            Dim SqlConnect As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")

            'Open the connection.
            SqlConnect.Open()

            'Build the base Workout_ppc Table.
            Dim query As String = "CREATE TABLE Workout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,exercise nchar(35),set_number int,weight int,reps int,comment nchar(255))"
            ' One SqlCeCommand is reused for every statement in this routine, and only CommandText
            ' changes between runs. SQL Server Compact executes one statement per command, so each
            ' CREATE TABLE gets its own ExecuteNonQuery call instead of being joined with the
            ' others into a single batch.
            Dim cmd As New SqlCeCommand(query, SqlConnect)

            'execute the command
            cmd.CommandType = CommandType.Text
            ' Creates Workout_ppc. exercise_id is IDENTITY(0,1), so the first row stored gets 0
            ' and each later row gets one more (0, 1, 2, ...), and inserts leave that column out.
            ' The nchar columns have a fixed length, so an exercise such as 'Squats' (6
            ' characters) comes back padded with spaces to 35, and user_name is padded to 30. The
            ' weight and reps columns hold whole numbers only.
            cmd.ExecuteNonQuery()

            'Build the notes Table.
            query = "CREATE TABLE notes (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,words nchar(255))"
            ' Reassigning CommandText keeps the command's connection and its CommandType of Text,
            ' so the notes table is created over the connection that is still open, without a new
            ' command object.
            cmd.CommandText = query
            ' notes uses the same identity scheme as Workout_ppc, so its exercise_id also counts
            ' from 0. The two sequences are independent, and the schema declares no link between a
            ' notes row and a Workout_ppc row with the same number. The words column is fixed at
            ' 255 characters.
            cmd.ExecuteNonQuery()

            'close the connection
            SqlConnect.Close()
        End If

    End Sub

    ''' <summary>
    ''' Cardio version of the same pattern. When pww_cardio_dbase.sdf is absent, it creates three
    ''' tables: cardioworkout_ppc for cardio workout rows, cardioex_ppc as the list of cardio
    ''' exercise names, and aerobic_notes. It then fills cardioex_ppc with default names. All of
    ''' this runs only on the load that finds the file missing, so later edits to the default list
    ''' reach only devices that start without the file.
    ''' </summary>
    Private Sub CreateCardioDatabase()
        'This procedure will check if the cardio database has been created already. If it has not been created, 
        'we will create it.

        If (System.IO.File.Exists("\My Documents\pww_cardio_dbase.sdf")) Then
        Else 'DB File Not Found, SO Create It.
            ' The same path rule as in CreateMainDatabase applies: the existence check, this
            ' engine and the connection below all name pww_cardio_dbase.sdf and have to stay in
            ' step.
            Dim engine As New SqlServerCe.SqlCeEngine("data source=\My Documents\pww_cardio_dbase.sdf")
            engine.CreateDatabase()

            'Create The DataBase Table.
            Dim SqlConnect As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")

            'Open the connection.
            SqlConnect.Open()

            'Build the base Cardioworkout_ppc Table.
            Dim query As String = "CREATE TABLE cardioworkout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL, user_name nchar(30), date datetime, exercise nchar(35), level money NULL, speed money NULL, duration money NULL, distance money NULL, max_hr int, cals_burned int, comment nchar(255))"
            ' In cardioworkout_ppc, level, speed, duration and distance are money columns declared
            ' NULL, so a row can leave any of them empty. money is fixed-point with four decimal
            ' places, so a value such as 5.25 is stored exactly rather than as a binary fraction.
            ' max_hr and cals_burned are integers, and comment holds up to 255 fixed-length
            ' characters.
            Dim cmd As New SqlCeCommand(query, SqlConnect)

            'execute the command
            cmd.CommandType = CommandType.Text
            ' This first ExecuteNonQuery runs the text the command was built with. Every later
            ' statement in the routine reaches the database only by reassigning CommandText before
            ' executing again.
            cmd.ExecuteNonQuery()

            'Create the cardio exercise list database.
            query = "CREATE TABLE cardioex_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL, exercise nchar(35) NOT NULL)"
            ' cardioex_ppc has only an identity key and a NOT NULL exercise name. An insert
            ' therefore supplies the name and nothing else, and the seeding INSERTs below rely on
            ' that by naming just the exercise column.
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            'Build the aerobic_notes Table.
            query = "CREATE TABLE aerobic_notes (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,words nchar(1000))"
            ' aerobic_notes has the same layout as the main database's notes table, but its words
            ' column is 1000 characters wide instead of 255. Because the column is nchar, a short
            ' note is stored padded with spaces to the full width.
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            'Seed the database with defaul values.
            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Aerobics')"
            ' Seed rows go in one statement at a time, again because each command runs a single
            ' statement. Identity numbering follows insert order: 'Aerobics' gets exercise_id 0,
            ' 'Calisthenics' 1 and 'Circuit Training' 2. The ids therefore track the order of
            ' these lines rather than any property of the names.
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            ' Each seed INSERT reuses the same command and open connection, and only the string
            ' changes. Reordering these lines renumbers the exercises in a newly created file but
            ' has no effect on files that already exist, because this code never runs for them.
            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Calisthenics')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Circuit Training')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Cycling')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Dancing')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Hiking')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Running')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Indoor Skiing')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Jogging')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Jump Rope')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Rock Climbing')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Roller Blading')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Running')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Skate Boarding')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Stationary Bike')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Step Aerobics')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Swimming')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Treadmill')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            ' Each seed value is a literal inside single quotes. A name containing an apostrophe
            ' would need it doubled ('') to stay valid SQL in this string form.
            query = "INSERT INTO cardioex_ppc (exercise) VALUES ('Walking')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()


            'close the connection
            SqlConnect.Close()
        End If
    End Sub

    ''' <summary>
    ''' Weight-training counterpart for pww_weight_ex_dbase.sdf. It creates one table, weightex_ppc,
    ''' holding the selectable exercise names, and creates and fills it only when the file is
    ''' absent. Unlike the main and cardio databases, this one holds no workout or note tables, only
    ''' the list.
    ''' </summary>
    Private Sub CreateWT_ExlistDatabase()
        'This procedure will check if the Weight Training Exercise List database has been 
        'created already. If it has not been created, 
        'we will create it.

        If (System.IO.File.Exists("\My Documents\pww_weight_ex_dbase.sdf")) Then
        Else 'DB File Not Found, SO Create It.
            ' The same path rule applies here: the existence check, this engine and the connection
            ' below must all name pww_weight_ex_dbase.sdf.
            Dim engine As New SqlServerCe.SqlCeEngine("data source=\My Documents\pww_weight_ex_dbase.sdf")
            engine.CreateDatabase()

            'Create The DataBase Table.
            Dim SqlConnect As New SqlCeConnection("Data Source=\My Documents\pww_weight_ex_dbase.sdf")

            'Open the connection.
            SqlConnect.Open()

            'Build the base Weight Exercise List Table.
            Dim query As String = "CREATE TABLE weightex_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL, exercise nchar(35) NOT NULL)"
            ' weightex_ppc has the same layout as cardioex_ppc: an IDENTITY(0,1) key and a NOT
            ' NULL nchar(35) name. The longest seeded names, such as 'Dumbbell Stiff-Legged
            ' Deadlifts' and 'Reverse Dumbbell Lateral Raises' at 31 characters each, fit within
            ' 35. A name longer than 35 characters would exceed the column width.
            Dim cmd As New SqlCeCommand(query, SqlConnect)

            'execute the command
            cmd.CommandType = CommandType.Text
            ' The table has to exist before any INSERT below runs, so this execute comes first.
            ' The inserts that follow add rows to the table created here over the same open
            ' connection.
            cmd.ExecuteNonQuery()

            'Seed the weight exercise list with the default values.
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Barbell Extensions')"
            ' Seeding follows the same one-statement-per-execute pattern as the cardio list.
            ' 'Barbell Extensions' receives exercise_id 0, 'Barbell Press' 1 and 'Barbell Shrugs'
            ' 2, and each further insert takes the next number in line order.
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Barbell Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Barbell Shrugs')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Barbell Upright Rows')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Barbell Wrist Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Bench Kickbacks')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Bench Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Bent-Knee Leg Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Bent-Knee Side Leg Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Bent-Over Barbell Rows')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Cable Abductors')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Cable Adductors')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Cable Crossovers')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Chest Dips')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Chins')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Close-Grip Chins')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            ' Because the name column is nchar(35), 'Deadlifts' (9 characters) is read back with
            ' 26 trailing spaces. A comparison between a name read from this table and the
            ' unpadded literal will only match once the spaces are trimmed.
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Deadlifts')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Decline Bench Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Bench Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Concentration Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Extensions')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Flyes')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Leg Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Preacher Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Presses')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Pullovers')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Shrugs')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Squats')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Stiff-Legged Deadlifts')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Upright Rows')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Dumbbell Wrist Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Floor Crunches')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Front Dumbbell Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Front Squats')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Front Squats')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Good Mornings')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Hack Squats')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Hammer Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Hyperextensions')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Incline Bench Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Incline Dumbbell Bench Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Leg Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Leg Extensions')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Leg Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Lunges')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Lying Dumbbell Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Lying Leg Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Lying Side Lateral Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Machine Pullovers')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('One-Arm Dumbbell Rows')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('One-leg Dumbbell Calf Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Preacher Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Rear Dumbbell Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Rear Leg Scissors')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Reverse Crunches')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Reverse Dumbbell Lateral Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Reverse-Grip Barbell Rows')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Reverse-Grip Pull Downs')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Reverse Preacher Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Rope Crunches')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Rope Pull Downs')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Seated Cable Rows')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Seated Calf Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Seated Dumbbell Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Seated Leg Tucks')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Side Dumbbell Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Side Leg Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Smith Bench Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Smith Incline Bench Press')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Smith Shrugs')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Smith Squats')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Smith Upright Rows')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Squats')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Standing Barbell Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Standing Calf Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Standing Leg Curls')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Stiff-Legged Deadlifts')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('T-Bar Rows')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Tricep Bench Dips')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Twisting Floor Crunches')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Vertical Leg Raises')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()
            ' 'Wide-Grip Chins' is the last seeded name. After it runs, the connection is closed
            ' with the full list in place, and no later load repeats the seeding because the file
            ' now exists.
            query = "INSERT INTO weightex_ppc (exercise) VALUES ('Wide-Grip Chins')"
            cmd.CommandText = query
            cmd.ExecuteNonQuery()

            'close the connection
            SqlConnect.Close()
        End If
    End Sub

    ''' <summary>
    ''' Hides every form reference listed below that has been created, leaving each instance alive
    ''' so that the handlers which later call Show get back the same form. Each reference is tested
    ''' against Nothing first, because calling Hide through a Nothing reference throws a
    ''' NullReferenceException. A form that was never opened is simply skipped and is not created
    ''' here. A new form that should be hidden with the rest has to get its own check added to this
    ''' list.
    ''' </summary>
    Public Sub HideAll()
        'Hide all forms.
        If (frmWorkoutWizard Is Nothing) Then
        Else
            ' The Then branch is empty and the Hide sits in Else, which amounts to "hide only when
            ' the reference is set". frmWorkoutWizard is listed and handled like any other form.
            frmWorkoutWizard.Hide()
        End If
        ' The order of these checks has no effect on the result. Each Hide acts only on its own
        ' form, and none of the checks reads state set by another.
        If (frmmusclegain Is Nothing) Then
        Else
            frmmusclegain.Hide()
        End If
        If (frmshaping Is Nothing) Then
        Else
            frmshaping.Hide()
        End If
        If (frmanatomy Is Nothing) Then
        Else
            frmanatomy.Hide()
        End If
        If (frmanatomyB Is Nothing) Then
        Else
            frmanatomyB.Hide()
        End If
        If (frmthreeday_musclegain Is Nothing) Then
        Else
            frmthreeday_musclegain.Hide()
        End If
        If (frmfourday_musclegain Is Nothing) Then
        Else
            frmfourday_musclegain.Hide()
        End If
        If (frmfiveday_musclegain Is Nothing) Then
        Else
            frmfiveday_musclegain.Hide()
        End If

        If (frmroutine_overview Is Nothing) Then
        Else
            frmroutine_overview.Hide()
        End If

        ' Hides the muscle-group list forms, such as chest, shoulder, calf and quad. Hiding them
        ' does not hide the exercise forms opened from them, which are separate references with
        ' their own checks further down.
        If (frmchest_exercises Is Nothing) Then
        Else
            frmchest_exercises.Hide()
        End If
        If (frmshoulder_exercises Is Nothing) Then
        Else
            frmshoulder_exercises.Hide()
        End If
        If (frmcalf_exercises Is Nothing) Then
        Else
            frmcalf_exercises.Hide()
        End If
        If (frmquad_exercises Is Nothing) Then
        Else
            frmquad_exercises.Hide()
        End If
        If (frmHamstring_Exercises Is Nothing) Then
        Else
            frmHamstring_Exercises.Hide()
        End If
        If (frmab_exercises Is Nothing) Then
        Else
            frmab_exercises.Hide()
        End If
        If (frmBack_exercises Is Nothing) Then
        Else
            frmBack_exercises.Hide()
        End If
        If (frmBicep_Exercises Is Nothing) Then
        Else
            frmBicep_Exercises.Hide()
        End If
        If (frmTricep_Exercises Is Nothing) Then
        Else
            frmTricep_Exercises.Hide()
        End If
        If (frmForearm_Exercises Is Nothing) Then
        Else
            frmForearm_Exercises.Hide()
        End If

        ' The individual exercise forms start here. Their _Sheet counterparts appear later in the
        ' list, and both kinds are hidden the same way.
        If (frmbenchPress Is Nothing) Then
        Else
            frmbenchPress.Hide()
        End If
        If (frmInclineBenchPress Is Nothing) Then
        Else
            frmInclineBenchPress.Hide()
        End If
        If (frmflyes Is Nothing) Then
        Else
            frmflyes.Hide()
        End If
        If (frmdeclineBenchPress Is Nothing) Then
        Else
            frmdeclineBenchPress.Hide()
        End If
        If (frmbarbellPress Is Nothing) Then
        Else
            frmbarbellPress.Hide()
        End If

        If (frmrear_dumbell_raises Is Nothing) Then
        Else
            frmrear_dumbell_raises.Hide()
        End If

        If (frmside_lat_raises Is Nothing) Then
        Else
            frmside_lat_raises.Hide()
        End If

        If (frmStanding_Calf_Raises Is Nothing) Then
        Else
            frmStanding_Calf_Raises.Hide()
        End If

        If (frmStanding_Calf_Raises Is Nothing) Then
        Else
            frmStanding_Calf_Raises.Hide()
        End If

        If (frmSquats Is Nothing) Then
        Else
            frmSquats.Hide()
        End If

        If (frmLeg_Press Is Nothing) Then
        Else
            frmLeg_Press.Hide()
        End If

        If (frmLunges Is Nothing) Then
        Else
            frmLunges.Hide()
        End If
        If (frmStiff_Legged_Deadlifts Is Nothing) Then
        Else
            frmStiff_Legged_Deadlifts.Hide()
        End If

        If (frmLeg_Curls Is Nothing) Then
        Else
            frmLeg_Curls.Hide()
        End If

        If (frmFloor_Crunches Is Nothing) Then
        Else
            frmFloor_Crunches.Hide()
        End If

        If (frmLeg_Raises Is Nothing) Then
        Else
            frmLeg_Raises.Hide()
        End If

        If (frmMachine_Pullovers Is Nothing) Then
        Else
            frmMachine_Pullovers.Hide()
        End If

        If (frmReverse_Grip_Barbell_Rows Is Nothing) Then
        Else
            frmReverse_Grip_Barbell_Rows.Hide()
        End If
        If (frmSeated_Cable_Rows Is Nothing) Then
        Else
            frmSeated_Cable_Rows.Hide()
        End If
        If (frmChins Is Nothing) Then
        Else
            frmChins.Hide()
        End If
        If (frmStanding_Barbell_Curls Is Nothing) Then
        Else
            frmStanding_Barbell_Curls.Hide()
        End If
        If (frmSeated_Dumbbell_Curls Is Nothing) Then
        Else
            frmSeated_Dumbbell_Curls.Hide()
        End If
        If (frmCable_Pull_Downs Is Nothing) Then
        Else
            frmCable_Pull_Downs.Hide()
        End If
        If (frmBarbell_Extensions Is Nothing) Then
        Else
            frmBarbell_Extensions.Hide()
        End If

        If (frmWrist_Curls Is Nothing) Then
        Else
            frmWrist_Curls.Hide()
        End If

        If (frmHammer_Curls Is Nothing) Then
        Else
            frmHammer_Curls.Hide()
        End If

        If (frmchest_exercises_all Is Nothing) Then
        Else
            frmchest_exercises_all.Hide()
        End If

        If (frmCable_Crossovers Is Nothing) Then
        Else
            frmCable_Crossovers.Hide()
        End If

        If (frmchest_exercises_all_p2 Is Nothing) Then
        Else
            frmchest_exercises_all_p2.Hide()
        End If

        ' The _Sheet forms are separate references from the exercise forms with similar names, for
        ' example frmBench_Press_Sheet and frmbenchPress. Hiding one leaves the other untouched,
        ' so each needs its own check.
        If (frmBench_Press_Sheet Is Nothing) Then
        Else
            frmBench_Press_Sheet.Hide()
        End If

        If (frmIncline_Bench_Press_Sheet Is Nothing) Then
        Else
            frmIncline_Bench_Press_Sheet.Hide()
        End If

        If (frmDecline_Bench_Press_Sheet Is Nothing) Then
        Else
            frmDecline_Bench_Press_Sheet.Hide()
        End If

        If (frmDumbbell_Flyes_Sheet Is Nothing) Then
        Else
            frmDumbbell_Flyes_Sheet.Hide()
        End If

        If (frmCable_Crossovers_Sheet Is Nothing) Then
        Else
            frmCable_Crossovers_Sheet.Hide()
        End If

        If (frmChest_Dips Is Nothing) Then
        Else
            frmChest_Dips.Hide()
        End If

        If (frmDumbbell_Bench_Press Is Nothing) Then
        Else
            frmDumbbell_Bench_Press.Hide()
        End If

        If (frmIncline_Dumbbell_Bench_Press Is Nothing) Then
        Else
            frmIncline_Dumbbell_Bench_Press.Hide()
        End If

        If (frmSmith_Bench_Press Is Nothing) Then
        Else
            frmSmith_Bench_Press.Hide()
        End If

        If (frmSmith_Incline_Bench_Press Is Nothing) Then
        Else
            frmSmith_Incline_Bench_Press.Hide()
        End If

        If (frmChest_Dips_Sheet Is Nothing) Then
        Else
            frmChest_Dips_Sheet.Hide()
        End If

        If (frmDumbbell_Bench_Press_Sheet Is Nothing) Then
        Else
            frmDumbbell_Bench_Press_Sheet.Hide()
        End If

        If (frmIncline_Dumbbell_Bench_Press_Sheet Is Nothing) Then
        Else
            frmIncline_Dumbbell_Bench_Press_Sheet.Hide()
        End If

        If (frmSmith_Bench_Press_Sheet Is Nothing) Then
        Else
            frmSmith_Bench_Press_Sheet.Hide()
        End If

        If (frmSmith_Incline_Bench_Press_Sheet Is Nothing) Then
        Else
            frmSmith_Incline_Bench_Press_Sheet.Hide()
        End If

        'Hide Weight Training Journal Forms.
        If (frm_PickJournal Is Nothing) Then
        Else
            frm_PickJournal.Hide()
        End If

        ' frm_PickJournal and frmWeightJournalPick are two distinct references with two checks.
        ' Hiding one says nothing about the state of the other.
        If (frmWeightJournalPick Is Nothing) Then
        Else
            frmWeightJournalPick.Hide()
        End If

        If (frm_WeightTrainingSheet Is Nothing) Then
        Else
            frm_WeightTrainingSheet.Hide()
        End If

        If (frmjournal_addnotes Is Nothing) Then
        Else
            frmjournal_addnotes.Hide()
        End If

        If (frmwts Is Nothing) Then
        Else
            frmwts.Hide()
        End If

        If (frmjournal_dates Is Nothing) Then
        Else
            frmjournal_dates.Hide()
        End If

        If (frmjournal_exercises Is Nothing) Then
        Else
            frmjournal_exercises.Hide()
        End If

        If (frmjournal_viewnotes Is Nothing) Then
        Else
            frmjournal_viewnotes.Hide()
        End If

        ' The journal editing and erasing forms are hidden like the viewing forms. Any state they
        ' hold stays in their instances until they are shown again.
        If (frmjournal_edit_entries Is Nothing) Then
        Else
            frmjournal_edit_entries.Hide()
        End If

        If (frmjournal_erase_entry Is Nothing) Then
        Else
            frmjournal_erase_entry.Hide()
        End If

        If (frmjournal_erase_exercise Is Nothing) Then
        Else
            frmjournal_erase_exercise.Hide()
        End If

        'Hide Cardio Journal Forms.
        If (frm_AerobicJournalPick Is Nothing) Then
        Else
            frm_AerobicJournalPick.Hide()
        End If

        If (frm_Aerobics_Sheet Is Nothing) Then
        Else
            frm_Aerobics_Sheet.Hide()
        End If

        If (frm_AerobicJournalRead Is Nothing) Then
        Else
            frm_AerobicJournalRead.Hide()
        End If

        If (frm_aerobic_journal_dates Is Nothing) Then
        Else
            frm_aerobic_journal_dates.Hide()
        End If

        If (frm_aerobic_journal_exercises Is Nothing) Then
        Else
            frm_aerobic_journal_exercises.Hide()
        End If

        If (frm_aerobic_journal_viewnotes Is Nothing) Then
        Else
            frm_aerobic_journal_viewnotes.Hide()
        End If

        If (frm_aerobicJournal_EditEntry Is Nothing) Then
        Else
            frm_aerobicJournal_EditEntry.Hide()
        End If

        If (frm_aerobic_journal_erase_entry Is Nothing) Then
        Else
            frm_aerobic_journal_erase_entry.Hide()
        End If
        If (frm_aerobic_journal_erase_exercise Is Nothing) Then
        Else
            frm_aerobic_journal_erase_exercise.Hide()
        End If

        If (frm_aerobic_journal_addnotes Is Nothing) Then
        Else
            frm_aerobic_journal_addnotes.Hide()
        End If

        ' After the journal blocks, the list returns to exercise and _Sheet forms, so the forms
        ' for one muscle group are not all in one place. Searching for the reference name is the
        ' reliable way to see whether a given form is covered here.
        If (frmBarbell_Press_Sheet Is Nothing) Then
        Else
            frmBarbell_Press_Sheet.Hide()
        End If

        If (frmRear_Dumbbell_Raises_Sheet Is Nothing) Then
        Else
            frmRear_Dumbbell_Raises_Sheet.Hide()
        End If

        If (frmSide_Dumbbell_Raises_Sheet Is Nothing) Then
        Else
            frmSide_Dumbbell_Raises_Sheet.Hide()
        End If

        If (frmshoulder_exercises_all Is Nothing) Then
        Else
            frmshoulder_exercises_all.Hide()
        End If

        If (frmDumbbell_Presses Is Nothing) Then
        Else
            frmDumbbell_Presses.Hide()
        End If

        If (frmFront_Dumbbell_Raises Is Nothing) Then
        Else
            frmFront_Dumbbell_Raises.Hide()
        End If
        If (frmDumbbell_Presses_Sheet Is Nothing) Then
        Else
            frmDumbbell_Presses_Sheet.Hide()
        End If

        If (frmFront_Dumbbell_Raises_Sheet Is Nothing) Then
        Else
            frmFront_Dumbbell_Raises_Sheet.Hide()
        End If

        If (frmshoulder_exercises_allp2 Is Nothing) Then
        Else
            frmshoulder_exercises_allp2.Hide()
        End If

        If (frmLying_Side_Lateral_Raises Is Nothing) Then
        Else
            frmLying_Side_Lateral_Raises.Hide()
        End If

        If (frmReverse_Dumbbell_Lateral_Raises Is Nothing) Then
        Else
            frmReverse_Dumbbell_Lateral_Raises.Hide()
        End If

        If (frmLying_Side_Lateral_Raises_Sheet Is Nothing) Then
        Else
            frmLying_Side_Lateral_Raises_Sheet.Hide()
        End If

        If (frmReverse_Dumbbell_Lateral_Raises_Sheet Is Nothing) Then
        Else
            frmReverse_Dumbbell_Lateral_Raises_Sheet.Hide()
        End If

        If (frmStanding_Calf_Raises_Sheet Is Nothing) Then
        Else
            frmStanding_Calf_Raises_Sheet.Hide()
        End If

        If (frmSeated_Calf_Raises_Sheet Is Nothing) Then
        Else
            frmSeated_Calf_Raises_Sheet.Hide()
        End If

        If (frmcalf_exercises_all Is Nothing) Then
        Else
            frmcalf_exercises_all.Hide()
        End If

        If (frmOne_leg_Dumbbell_Calf_Raises Is Nothing) Then
        Else
            frmOne_leg_Dumbbell_Calf_Raises.Hide()
        End If

        If (frmOne_leg_Dumbbell_Calf_Raises_Sheet Is Nothing) Then
        Else
            frmOne_leg_Dumbbell_Calf_Raises_Sheet.Hide()
        End If

        If (frmquad_exercises_all Is Nothing) Then
        Else
            frmquad_exercises_all.Hide()
        End If

        If (frmSmith_Squats Is Nothing) Then
        Else
            frmSmith_Squats.Hide()
        End If

        If (frmDumbbell_Squats Is Nothing) Then
        Else
            frmDumbbell_Squats.Hide()
        End If

        If (frmFront_Squats Is Nothing) Then
        Else
            frmFront_Squats.Hide()
        End If

        If (frmHack_Squats Is Nothing) Then
        Else
            frmHack_Squats.Hide()
        End If

        If (frmquad_exercises_allp2 Is Nothing) Then
        Else
            frmquad_exercises_allp2.Hide()
        End If

        If (frmSquats_Sheet Is Nothing) Then
        Else
            frmSquats_Sheet.Hide()
        End If

        If (frmSmith_Squats_Sheet Is Nothing) Then
        Else
            frmSmith_Squats_Sheet.Hide()
        End If

        If (frmDumbbell_Squats_Sheet Is Nothing) Then
        Else
            frmDumbbell_Squats_Sheet.Hide()
        End If

        If (frmFront_Squats_Sheet Is Nothing) Then
        Else
            frmFront_Squats_Sheet.Hide()
        End If

        If (frmHack_Squats_Sheet Is Nothing) Then
        Else
            frmHack_Squats_Sheet.Hide()
        End If

        If (frmLunges_Sheet Is Nothing) Then
        Else
            frmLunges_Sheet.Hide()
        End If

        If (frmLeg_Press_Sheet Is Nothing) Then
        Else
            frmLeg_Press_Sheet.Hide()
        End If

        If (frmLeg_Extensions_Sheet Is Nothing) Then
        Else
            frmLeg_Extensions_Sheet.Hide()
        End If

        ' Hamstring list and exercise forms. The reference frmHamstrings_Exercises_All is separate
        ' from frmHamstring_Exercises near the top of the list, and each is checked on its own.
        If (frmHamstrings_Exercises_All Is Nothing) Then
        Else
            frmHamstrings_Exercises_All.Hide()
        End If

        If (frmStanding_Leg_Curls Is Nothing) Then
        Else
            frmStanding_Leg_Curls.Hide()
        End If

        If (frmDumbbell_Leg_Curls Is Nothing) Then
        Else
            frmDumbbell_Leg_Curls.Hide()
        End If

        If (frmDumbbell_Stiff_Legged_Deadlifts Is Nothing) Then
        Else
            frmDumbbell_Stiff_Legged_Deadlifts.Hide()
        End If

        If (frmLeg_Curls_Sheet Is Nothing) Then
        Else
            frmLeg_Curls_Sheet.Hide()
        End If

        If (frmStanding_Leg_Curls_Sheet Is Nothing) Then
        Else
            frmStanding_Leg_Curls_Sheet.Hide()
        End If

        If (frmDumbbell_Leg_Curls_Sheet Is Nothing) Then
        Else
            frmDumbbell_Leg_Curls_Sheet.Hide()
        End If

        If (frmStiff_Legged_Deadlifts_Sheet Is Nothing) Then
        Else
            frmStiff_Legged_Deadlifts_Sheet.Hide()
        End If

        If (frmDumbbell_Stiff_Legged_Deadlifts_Sheet Is Nothing) Then
        Else
            frmDumbbell_Stiff_Legged_Deadlifts_Sheet.Hide()
        End If

        If (frmab_exercises_all Is Nothing) Then
        Else
            frmab_exercises_all.Hide()
        End If

        If (frmVertical_Leg_Raises Is Nothing) Then
        Else
            frmVertical_Leg_Raises.Hide()
        End If

        If (frmSeated_Leg_Tucks Is Nothing) Then
        Else
            frmSeated_Leg_Tucks.Hide()
        End If

        If (frmFloor_Crunches_Sheet Is Nothing) Then
        Else
            frmFloor_Crunches_Sheet.Hide()
        End If

        If (frmRope_Crunches_Sheet Is Nothing) Then
        Else
            frmRope_Crunches_Sheet.Hide()
        End If

        If (frmLying_Leg_Raises_Sheet Is Nothing) Then
        Else
            frmLying_Leg_Raises_Sheet.Hide()
        End If

        If (frmVertical_Leg_Raises_Sheet Is Nothing) Then
        Else
            frmVertical_Leg_Raises_Sheet.Hide()
        End If


        If (frmSeated_Leg_Tucks_Sheet Is Nothing) Then
        Else
            frmSeated_Leg_Tucks_Sheet.Hide()
        End If

        If (frmab_exercises_allp2 Is Nothing) Then
        Else
            frmab_exercises_allp2.Hide()
        End If

        If (frmBent_Knee_Leg_Raises Is Nothing) Then
        Else
            frmBent_Knee_Leg_Raises.Hide()
        End If

        If (frmReverse_Crunches Is Nothing) Then
        Else
            frmReverse_Crunches.Hide()
        End If

        If (frmSide_Leg_Raises Is Nothing) Then
        Else
            frmSide_Leg_Raises.Hide()
        End If

        If (frmBent_Knee_Side_Leg_Raises Is Nothing) Then
        Else
            frmBent_Knee_Side_Leg_Raises.Hide()
        End If

        If (frmTwisting_Floor_Crunches Is Nothing) Then
        Else
            frmTwisting_Floor_Crunches.Hide()
        End If

        If (frmBent_Knee_Leg_Raises_Sheet Is Nothing) Then
        Else
            frmBent_Knee_Leg_Raises_Sheet.Hide()
        End If

        If (frmReverse_Crunches_Sheet Is Nothing) Then
        Else
            frmReverse_Crunches_Sheet.Hide()
        End If

        If (frmBent_Knee_Side_Leg_Raises_Sheet Is Nothing) Then
        Else
            frmBent_Knee_Side_Leg_Raises_Sheet.Hide()
        End If

        If (frmTwisting_Floor_Crunches_Sheet Is Nothing) Then
        Else
            frmTwisting_Floor_Crunches_Sheet.Hide()
        End If

        If (frmLat_Exercises_All Is Nothing) Then
        Else
            frmLat_Exercises_All.Hide()
        End If

        If (frmWide_Grip_Chins Is Nothing) Then
        Else
            frmWide_Grip_Chins.Hide()
        End If

        If (frmClose_Grip_Chins Is Nothing) Then
        Else
            frmClose_Grip_Chins.Hide()
        End If

        If (frmOne_Arm_Dumbbell_Rows Is Nothing) Then
        Else
            frmOne_Arm_Dumbbell_Rows.Hide()
        End If

        If (frmChins_Sheet Is Nothing) Then
        Else
            frmChins_Sheet.Hide()
        End If

        If (frmWide_Grip_Chins_Sheet Is Nothing) Then
        Else
            frmWide_Grip_Chins_Sheet.Hide()
        End If

        If (frmClose_Grip_Chins_Sheet Is Nothing) Then
        Else
            frmClose_Grip_Chins_Sheet.Hide()
        End If

        If (frmReverse_Grip_Barbell_Rows_Sheet Is Nothing) Then
        Else
            frmReverse_Grip_Barbell_Rows_Sheet.Hide()
        End If

        If (frmOne_Arm_Dumbbell_Rows_Sheet Is Nothing) Then
        Else
            frmOne_Arm_Dumbbell_Rows_Sheet.Hide()
        End If

        If (frmOne_Arm_Dumbbell_Rows_Sheet Is Nothing) Then
        Else
            frmOne_Arm_Dumbbell_Rows_Sheet.Hide()
        End If


        If (frmLat_Exercises_Allp2 Is Nothing) Then
        Else
            frmLat_Exercises_Allp2.Hide()
        End If

        If (frmDumbbell_Pullovers Is Nothing) Then
        Else
            frmDumbbell_Pullovers.Hide()
        End If

        If (frmMachine_Pullovers_Sheet Is Nothing) Then
        Else
            frmMachine_Pullovers_Sheet.Hide()
        End If

        If (frmDumbbell_Pullovers_Sheet Is Nothing) Then
        Else
            frmDumbbell_Pullovers_Sheet.Hide()
        End If


        If (frmSeated_Cable_Rows_Sheet Is Nothing) Then
        Else
            frmSeated_Cable_Rows_Sheet.Hide()
        End If

        If (frmBent_Over_Barbell_Rows Is Nothing) Then
        Else
            frmBent_Over_Barbell_Rows.Hide()
        End If

        If (frmMidback_Exercises_All Is Nothing) Then
        Else
            frmMidback_Exercises_All.Hide()
        End If

        If (frmT_Bar_Rows Is Nothing) Then
        Else
            frmT_Bar_Rows.Hide()
        End If

        If (frmBent_Over_Barbell_Rows_Sheet Is Nothing) Then
        Else
            frmBent_Over_Barbell_Rows_Sheet.Hide()
        End If

        If (frmT_Bar_Rows_Sheet Is Nothing) Then
        Else
            frmT_Bar_Rows_Sheet.Hide()
        End If

        If (frmbicep_exercises_all Is Nothing) Then
        Else
            frmbicep_exercises_all.Hide()
        End If


        If (frmDumbbell_Concentration_Curls Is Nothing) Then
        Else
            frmDumbbell_Concentration_Curls.Hide()
        End If

        If (frmLying_Dumbbell_Curls Is Nothing) Then
        Else
            frmLying_Dumbbell_Curls.Hide()
        End If

        If (frmPreacher_Curls Is Nothing) Then
        Else
            frmPreacher_Curls.Hide()
        End If

        If (frmStanding_Barbell_Curls_Sheet Is Nothing) Then
        Else
            frmStanding_Barbell_Curls_Sheet.Hide()
        End If

        If (frmSeated_Dumbbell_Curls_Sheet Is Nothing) Then
        Else
            frmSeated_Dumbbell_Curls_Sheet.Hide()
        End If

        If (frmDumbbell_Concentration_Curls_Sheet Is Nothing) Then
        Else
            frmDumbbell_Concentration_Curls_Sheet.Hide()
        End If

        If (frmLying_Dumbbell_Curls_Sheet Is Nothing) Then
        Else
            frmLying_Dumbbell_Curls_Sheet.Hide()
        End If

        If (frmLying_Dumbbell_Curls_Sheet Is Nothing) Then
        Else
            frmLying_Dumbbell_Curls_Sheet.Hide()
        End If

        If (frmPreacher_Curls_Sheet Is Nothing) Then
        Else
            frmPreacher_Curls_Sheet.Hide()
        End If

        If (frmbicep_exercises_all_p2 Is Nothing) Then
        Else
            frmbicep_exercises_all_p2.Hide()
        End If

        If (frmDumbbell_Preacher_Curls Is Nothing) Then
        Else
            frmDumbbell_Preacher_Curls.Hide()
        End If

        If (frmDumbbell_Preacher_Curls_Sheet Is Nothing) Then
        Else
            frmDumbbell_Preacher_Curls_Sheet.Hide()
        End If


        If (frmTricep_Exercises_All Is Nothing) Then
        Else
            frmTricep_Exercises_All.Hide()
        End If

        If (frmDumbbell_Extensions Is Nothing) Then
        Else
            frmDumbbell_Extensions.Hide()
        End If

        If (frmTricep_bench_dips Is Nothing) Then
        Else
            frmTricep_bench_dips.Hide()
        End If

        If (frmRope_Pulldowns Is Nothing) Then
        Else
            frmRope_Pulldowns.Hide()
        End If


        If (frmReverse_Grip_Pull_Downs_Sheet Is Nothing) Then
        Else
            frmReverse_Grip_Pull_Downs_Sheet.Hide()
        End If

        If (frmBarbell_Extensions_Sheet Is Nothing) Then
        Else
            frmBarbell_Extensions_Sheet.Hide()
        End If

        If (frmDumbbell_Extensions_Sheet Is Nothing) Then
        Else
            frmDumbbell_Extensions_Sheet.Hide()
        End If
        If (frmTricep_bench_dips_Sheet Is Nothing) Then
        Else
            frmTricep_bench_dips_Sheet.Hide()
        End If

        If (frmRope_Pulldowns_Sheet Is Nothing) Then
        Else
            frmRope_Pulldowns_Sheet.Hide()
        End If

        If (frmForearm_Exercises_All Is Nothing) Then
        Else
            frmForearm_Exercises_All.Hide()
        End If

        If (frmDumbbell_Wrist_Curls Is Nothing) Then
        Else
            frmDumbbell_Wrist_Curls.Hide()
        End If

        If (frmReverse_Preacher_Curls Is Nothing) Then
        Else
            frmReverse_Preacher_Curls.Hide()
        End If

        If (frmBarbell_Wrist_Curls_Sheet Is Nothing) Then
        Else
            frmBarbell_Wrist_Curls_Sheet.Hide()
        End If

        If (frmDumbbell_Wrist_Curls_Sheet Is Nothing) Then
        Else
            frmDumbbell_Wrist_Curls_Sheet.Hide()
        End If

        If (frmHammer_Curls_Sheet Is Nothing) Then
        Else
            frmHammer_Curls_Sheet.Hide()
        End If

        If (frmReverse_Preacher_Curls_Sheet Is Nothing) Then
        Else
            frmReverse_Preacher_Curls_Sheet.Hide()
        End If

        'Hide German Volume forms.
        If (frmGermanVolumeTraining Is Nothing) Then
        Else
            frmGermanVolumeTraining.Hide()
        End If

        ' The German volume forms use their own references, separate from the muscle gain forms
        ' for the same muscle groups. For example, frmgmv_chest_exercises and frmchest_exercises
        ' are hidden independently.
        If (frmgmv_chest_exercises Is Nothing) Then
        Else
            frmgmv_chest_exercises.Hide()
        End If

        If (frmhelp_gmv Is Nothing) Then
        Else
            frmhelp_gmv.Hide()
        End If

        If (frmgmv_Shoulder_exercises Is Nothing) Then
        Else
            frmgmv_Shoulder_exercises.Hide()
        End If

        If (frmgmv_calf_exercises Is Nothing) Then
        Else
            frmgmv_calf_exercises.Hide()
        End If

        If (frmgmv_quad_exercises Is Nothing) Then
        Else
            frmgmv_quad_exercises.Hide()
        End If

        If (frmgmv_Hamstring_Exercises Is Nothing) Then
        Else
            frmgmv_Hamstring_Exercises.Hide()
        End If

        If (frmgmv_ab_exercises Is Nothing) Then
        Else
            frmgmv_ab_exercises.Hide()
        End If

        If (frmgmv_Back_exercises Is Nothing) Then
        Else
            frmgmv_Back_exercises.Hide()
        End If

        If (frmgmv_Bicep_Exercises Is Nothing) Then
        Else
            frmgmv_Bicep_Exercises.Hide()
        End If

        If (frmgmv_Tricep_Exercises Is Nothing) Then
        Else
            frmgmv_Tricep_Exercises.Hide()
        End If

        ' frmSupersets starts the supersets group. Like the German volume group, it has its own
        ' per-muscle forms and its own four-day and five-day forms, each needing a separate check.
        If (frmSupersets Is Nothing) Then
        Else
            frmSupersets.Hide()
        End If

        If (frmfourday_gmv Is Nothing) Then
        Else
            frmfourday_gmv.Hide()
        End If


        If (frmfiveday_gmv Is Nothing) Then
        Else
            frmfiveday_gmv.Hide()
        End If

        If (frmgmv_Forearm_Exercises Is Nothing) Then
        Else
            frmgmv_Forearm_Exercises.Hide()
        End If

        If (frmsupersets_chest_exercises Is Nothing) Then
        Else
            frmsupersets_chest_exercises.Hide()
        End If

        If (frmhelp_supersets Is Nothing) Then
        Else
            frmhelp_supersets.Hide()
        End If

        If (frmsupersets_shoulder_exercises Is Nothing) Then
        Else
            frmsupersets_shoulder_exercises.Hide()
        End If

        If (frmsupersets_calf_exercises Is Nothing) Then
        Else
            frmsupersets_calf_exercises.Hide()
        End If

        If (frmsupersets_quad_exercises Is Nothing) Then
        Else
            frmsupersets_quad_exercises.Hide()
        End If


        If (frmsupersets_Hamstring_Exercises Is Nothing) Then
        Else
            frmsupersets_Hamstring_Exercises.Hide()
        End If


        If (frmsupersets_ab_exercises Is Nothing) Then
        Else
            frmsupersets_ab_exercises.Hide()
        End If

        If (frmsupersets_Back_exercises Is Nothing) Then
        Else
            frmsupersets_Back_exercises.Hide()
        End If


        If (frmsupersets_Bicep_Exercises Is Nothing) Then
        Else
            frmsupersets_Bicep_Exercises.Hide()
        End If


        If (frmsupersets_Tricep_Exercises Is Nothing) Then
        Else
            frmsupersets_Tricep_Exercises.Hide()
        End If


        If (frmfourday_supersets Is Nothing) Then
        Else
            frmfourday_supersets.Hide()
        End If

        If (frmfiveday_supersets Is Nothing) Then
        Else
            frmfiveday_supersets.Hide()
        End If


        If (frmsupersets_Forearm_Exercises Is Nothing) Then
        Else
            frmsupersets_Forearm_Exercises.Hide()
        End If

        'Hide Shaping Forms
        If (frmshaping_fullbody Is Nothing) Then
        Else
            frmshaping_fullbody.Hide()
        End If

        If (frmlower_body Is Nothing) Then
        Else
            frmlower_body.Hide()
        End If


        If (frmlower_abs Is Nothing) Then
        Else
            frmlower_abs.Hide()
        End If
        If (frmsthreeday Is Nothing) Then
        Else
            frmsthreeday.Hide()
        End If

        If (frmshaping_chest_exercises Is Nothing) Then
        Else
            frmshaping_chest_exercises.Hide()
        End If

        If (frmshaping_shoulder_exercises Is Nothing) Then
        Else
            frmshaping_shoulder_exercises.Hide()
        End If

        If (frmshaping_calf_exercises Is Nothing) Then
        Else
            frmshaping_calf_exercises.Hide()
        End If

        If (frmshaping_quad_exercises Is Nothing) Then
        Else
            frmshaping_quad_exercises.Hide()
        End If


        If (frmshapingHamstring_Exercises Is Nothing) Then
        Else
            frmshapingHamstring_Exercises.Hide()
        End If


        If (frmshaping_ab_exercises Is Nothing) Then
        Else
            frmshaping_ab_exercises.Hide()
        End If

        If (frmshaping_Back_exercises Is Nothing) Then
        Else
            frmshaping_Back_exercises.Hide()
        End If


        If (frmshaping_Bicep_Exercises Is Nothing) Then
        Else
            frmshaping_Bicep_Exercises.Hide()
        End If


        If (frmshaping_Tricep_Exercises Is Nothing) Then
        Else
            frmshaping_Tricep_Exercises.Hide()
        End If


        If (frmsfourday Is Nothing) Then
        Else
            frmsfourday.Hide()
        End If

        If (frmshaping_thigh_exercises Is Nothing) Then
        Else
            frmshaping_thigh_exercises.Hide()
        End If

        ' The cable abductor and adductor forms and their _Sheet forms are hidden here within the
        ' shaping group. The references follow the same Nothing-then-Hide rule as every other
        ' entry.
        If (frmCable_Abductors Is Nothing) Then
        Else
            frmCable_Abductors.Hide()
        End If

        If (frmCable_Adductors Is Nothing) Then
        Else
            frmCable_Adductors.Hide()
        End If

        If (frmCable_Abductors_Sheet Is Nothing) Then
        Else
            frmCable_Abductors_Sheet.Hide()
        End If

        If (frmCable_Adductors_Sheet Is Nothing) Then
        Else
            frmCable_Adductors_Sheet.Hide()
        End If

        If (frmsfiveday Is Nothing) Then
        Else
            frmsfiveday.Hide()
        End If

        If (frmShaping_Forearm_Exercises Is Nothing) Then
        Else
            frmShaping_Forearm_Exercises.Hide()
        End If

        If (frmInner_Thigh_Exercises_All Is Nothing) Then
        Else
            frmInner_Thigh_Exercises_All.Hide()
        End If

        If (frmGlute_Exercises_All Is Nothing) Then
        Else
            frmGlute_Exercises_All.Hide()
        End If

        If (frmOuter_Thigh_Exercises_All Is Nothing) Then
        Else
            frmOuter_Thigh_Exercises_All.Hide()
        End If

        If (frmLower_Back_Exercises_All Is Nothing) Then
        Else
            frmLower_Back_Exercises_All.Hide()
        End If

        If (frmDeadlifts Is Nothing) Then
        Else
            frmDeadlifts.Hide()
        End If

        If (frmGood_Mornings Is Nothing) Then
        Else
            frmGood_Mornings.Hide()
        End If

        If (frmHyperextensions Is Nothing) Then
        Else
            frmHyperextensions.Hide()
        End If

        If (frmDeadlifts_Sheet Is Nothing) Then
        Else
            frmDeadlifts_Sheet.Hide()
        End If

        If (frmGood_Mornings_Sheet Is Nothing) Then
        Else
            frmGood_Mornings_Sheet.Hide()
        End If

        If (frmHyperextensions_Sheet Is Nothing) Then
        Else
            frmHyperextensions_Sheet.Hide()
        End If


        ' frmBench_Kickbacks is followed by frmBench_Kickbacks_Sheets, with a trailing s.
        ' Reference names in this list are used exactly as they are spelled.
        If (frmBench_Kickbacks Is Nothing) Then
        Else
            frmBench_Kickbacks.Hide()
        End If

        If (frmBench_Kickbacks Is Nothing) Then
        Else
            frmBench_Kickbacks.Hide()
        End If

        If (frmRear_Leg_Scissors Is Nothing) Then
        Else
            frmRear_Leg_Scissors.Hide()
        End If

        If (frmBench_Kickbacks_Sheets Is Nothing) Then
        Else
            frmBench_Kickbacks_Sheets.Hide()
        End If

        If (frmRear_Leg_Scissors_Sheet Is Nothing) Then
        Else
            frmRear_Leg_Scissors_Sheet.Hide()
        End If

        ' Traps list and exercise forms, including the Smith, barbell and dumbbell variants and
        ' their sheets, are hidden before the help forms.
        If (frmTraps_Exercises_All Is Nothing) Then
        Else
            frmTraps_Exercises_All.Hide()
        End If

        If (frmBarbell_Upright_Rows Is Nothing) Then
        Else
            frmBarbell_Upright_Rows.Hide()
        End If


        If (frmBarbell_Shrugs Is Nothing) Then
        Else
            frmBarbell_Shrugs.Hide()
        End If

        If (frmSmith_Upright_Rows Is Nothing) Then
        Else
            frmSmith_Upright_Rows.Hide()
        End If

        If (frmDumbbell_Upright_Rows Is Nothing) Then
        Else
            frmDumbbell_Upright_Rows.Hide()
        End If

        If (frmSmith_Shrugs Is Nothing) Then
        Else
            frmSmith_Shrugs.Hide()
        End If

        If (frmBarbell_Upright_Rows_Sheet Is Nothing) Then
        Else
            frmBarbell_Upright_Rows_Sheet.Hide()
        End If


        If (frmSmith_Upright_Rows_Sheet Is Nothing) Then
        Else
            frmSmith_Upright_Rows_Sheet.Hide()
        End If

        If (frmDumbbell_Upright_Rows_Sheet Is Nothing) Then
        Else
            frmDumbbell_Upright_Rows_Sheet.Hide()
        End If

        If (frmBarbell_Shrugs_Sheet Is Nothing) Then
        Else
            frmBarbell_Shrugs_Sheet.Hide()
        End If

        If (frmSmith_Shrugs_Sheet Is Nothing) Then
        Else
            frmSmith_Shrugs_Sheet.Hide()
        End If

        If (frmTraps_Exercises_Allp2 Is Nothing) Then
        Else
            frmTraps_Exercises_Allp2.Hide()
        End If

        If (frmDumbbell_Shrugs Is Nothing) Then
        Else
            frmDumbbell_Shrugs.Hide()
        End If

        If (frmDumbbell_Shrugs_Sheet Is Nothing) Then
        Else
            frmDumbbell_Shrugs_Sheet.Hide()
        End If

        'Hide help forms
        If (frmhelp_navigation Is Nothing) Then
        Else
            frmhelp_navigation.Hide()
        End If

        ' The help forms come last. They are hidden the same way, so a help page opened from the
        ' menu handlers below is hidden too when HideAll runs.
        If (frm_help_saving_weight_workouts Is Nothing) Then
        Else
            frm_help_saving_weight_workouts.Hide()
        End If

        If (frmhelp_savingwokouts Is Nothing) Then
        Else
            frmhelp_savingwokouts.Hide()
        End If

        If (frm_help_writing_to_journal Is Nothing) Then
        Else
            frm_help_writing_to_journal.Hide()
        End If

        If (frm_help_editing_entries Is Nothing) Then
        Else
            frm_help_editing_entries.Hide()
        End If

        If (frm_help_troubleshooting Is Nothing) Then
        Else
            frm_help_troubleshooting.Hide()
        End If

        If (frmhelp_aboutpts Is Nothing) Then
        Else
            frmhelp_aboutpts.Hide()
        End If

        If (frm_help_aboutpww Is Nothing) Then
        Else
            frm_help_aboutpww.Hide()
        End If

        If (frmDisclaimer Is Nothing) Then
        Else
            frmDisclaimer.Hide()
        End If

        If (frmhelp_adding_exercises Is Nothing) Then
        Else
            frmhelp_adding_exercises.Hide()
        End If

        If (frmhelp_free_trial Is Nothing) Then
        Else
            frmhelp_free_trial.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Opens the shaping form through frmshaping. It is created on the first click while the
    ''' reference is Nothing and shown again from the same instance afterwards. PictureBox3_Click
    ''' shares the reference, so either control may create the form and the other reuses it.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If (frmshaping Is Nothing) Then
            frmshaping = New shaping
        End If
        frmshaping.Show()
    End Sub

    ''' <summary>
    ''' Picture-box route to the same shaping instance as MenuItem6_Click. Both handlers have to
    ''' keep the Nothing check, or one path would replace the instance the other had created.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If (frmshaping Is Nothing) Then
            frmshaping = New shaping
        End If
        frmshaping.Show()
    End Sub

    ''' <summary>
    ''' Opens the anatomy form with the same create-once, show-again pattern. The instance lives in
    ''' frmanatomy, which HideAll also hides, so a later Show brings back the same form.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        If (frmanatomy Is Nothing) Then
            frmanatomy = New anatomy
        End If
        frmanatomy.Show()
    End Sub

    ''' <summary>
    ''' Picture-box route to frmanatomy, sharing the instance with MenuItem7_Click.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If (frmanatomy Is Nothing) Then
            frmanatomy = New anatomy
        End If
        frmanatomy.Show()
    End Sub

    ''' <summary>
    ''' Opens the journal picker held in frm_PickJournal, created as a PickJournal on first use.
    ''' HideAll lists this reference among the weight-training journal forms, so the picker is
    ''' hidden and reused rather than rebuilt.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        If (frm_PickJournal Is Nothing) Then
            frm_PickJournal = New PickJournal
        End If
        frm_PickJournal.Show()
    End Sub

    ''' <summary>
    ''' Picture-box route to the same PickJournal instance as MenuItem8_Click.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If (frm_PickJournal Is Nothing) Then
            frm_PickJournal = New PickJournal
        End If
        frm_PickJournal.Show()
    End Sub

    ''' <summary>
    ''' Help menu entries start here. Each one keeps its own form reference, creates the help form
    ''' the first time it is chosen and shows that same form on later clicks.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        If (frmhelp_navigation Is Nothing) Then
            frmhelp_navigation = New help_navigation
        End If
        frmhelp_navigation.Show()
    End Sub
    ''' <summary>
    ''' Opens the help page on saving weight workouts through frm_help_saving_weight_workouts, which
    ''' is created on first use.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        If (frm_help_saving_weight_workouts Is Nothing) Then
            frm_help_saving_weight_workouts = New help_saving_weight_workouts
        End If
        frm_help_saving_weight_workouts.Show()
    End Sub
    ''' <summary>
    ''' Opens the help page held in frmhelp_viewingworkouts, created as a help_viewingworkouts on
    ''' first use and reused afterwards.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        If (frmhelp_viewingworkouts Is Nothing) Then
            frmhelp_viewingworkouts = New help_viewingworkouts
        End If
        frmhelp_viewingworkouts.Show()
    End Sub

    ''' <summary>
    ''' Opens the help page on editing entries, reusing frm_help_editing_entries once it exists.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        If (frm_help_editing_entries Is Nothing) Then
            frm_help_editing_entries = New help_editing_entries
        End If
        frm_help_editing_entries.Show()
    End Sub

    ''' <summary>
    ''' Opens the troubleshooting help page through frm_help_troubleshooting, with the same
    ''' first-use creation.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        If (frm_help_troubleshooting Is Nothing) Then
            frm_help_troubleshooting = New help_troubleshooting
        End If
        frm_help_troubleshooting.Show()
    End Sub

    ''' <summary>
    ''' Opens the help_aboutpts page. The instance sits in frmhelp_aboutpts and is shown again on
    ''' later clicks.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        If (frmhelp_aboutpts Is Nothing) Then
            frmhelp_aboutpts = New help_aboutpts
        End If
        frmhelp_aboutpts.Show()
    End Sub

    ''' <summary>
    ''' Opens the help_aboutpww page through frm_help_aboutpww, created once and reused.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        If (frm_help_aboutpww Is Nothing) Then
            frm_help_aboutpww = New help_aboutpww
        End If
        frm_help_aboutpww.Show()
    End Sub

    ''' <summary>
    ''' Opens the disclaimer form. frmDisclaimer is created only while it is Nothing, so repeated
    ''' clicks show one instance.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If (frmDisclaimer Is Nothing) Then
            frmDisclaimer = New Disclaimer
        End If
        frmDisclaimer.Show()
    End Sub

    ''' <summary>
    ''' Opens the help page on writing to the journal through frm_help_writing_to_journal, with
    ''' first-use creation.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        If (frm_help_writing_to_journal Is Nothing) Then
            frm_help_writing_to_journal = New help_writing_to_journal
        End If
        frm_help_writing_to_journal.Show()

    End Sub

    ''' <summary>
    ''' Opens the help page on adding exercises. The form is created on the first click and reused
    ''' afterwards through frmhelp_adding_exercises.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        If (frmhelp_adding_exercises Is Nothing) Then
            frmhelp_adding_exercises = New help_adding_exercises
        End If
        frmhelp_adding_exercises.Show()
    End Sub

    ''' <summary>
    ''' Opens the help_free_trial page through frmhelp_free_trial, which HideAll also hides, so
    ''' later clicks show the same instance again.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        If (frmhelp_free_trial Is Nothing) Then
            frmhelp_free_trial = New help_free_trial
        End If
        frmhelp_free_trial.Show()
    End Sub
End Class
