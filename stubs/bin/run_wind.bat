#!/bin/sh
# Stand-in for the game's launcher run_wind.bat, which the program starts in the AE folder (found
# on PATH, as Mono does not look in the working directory): says that the game started, from which
# folder, and which .dat plugins GameDataFolder holds.
echo "run_wind.bat: Oni started in $PWD"
for plugin in GameDataFolder/*.dat; do
    if [ -e "$plugin" ]; then echo "run_wind.bat: plugin $plugin"; fi
done
