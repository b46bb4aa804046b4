<?php // Placeholder for mb-emulator.php of the ArecX6 web server: the real script is not part of this source.
